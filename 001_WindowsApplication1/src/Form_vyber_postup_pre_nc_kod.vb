<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_vyber_postup_pre_nc_kod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every control field below stays Nothing until it
    ''' is created there.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The check skips the container when none was created, and runs only on an explicit
            ' Dispose call, not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing the components
            ' throws.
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
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label_postup = New System.Windows.Forms.Label()
        Me.RadioButton_HEIDENHAIN = New System.Windows.Forms.RadioButton()
        Me.RadioButton_FANUC = New System.Windows.Forms.RadioButton()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_ZRUSIT = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox_vystup = New System.Windows.Forms.GroupBox()
        Me.CheckBox_zvyrazni_syntax = New System.Windows.Forms.CheckBox()
        Me.CheckBox_otvorit_simulator = New System.Windows.Forms.CheckBox()
        Me.GroupBox_vystup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 102)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(246, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'Label_postup
        '
        Me.Label_postup.AutoSize = True
        Me.Label_postup.Location = New System.Drawing.Point(9, 86)
        Me.Label_postup.Name = "Label_postup"
        Me.Label_postup.Size = New System.Drawing.Size(43, 13)
        Me.Label_postup.TabIndex = 1
        Me.Label_postup.Text = "Postup:"
        '
        'RadioButton_HEIDENHAIN
        '
        Me.RadioButton_HEIDENHAIN.AutoSize = True
        Me.RadioButton_HEIDENHAIN.Location = New System.Drawing.Point(20, 53)
        Me.RadioButton_HEIDENHAIN.Name = "RadioButton_HEIDENHAIN"
        Me.RadioButton_HEIDENHAIN.Size = New System.Drawing.Size(92, 17)
        Me.RadioButton_HEIDENHAIN.TabIndex = 2
        Me.RadioButton_HEIDENHAIN.Text = "HEIDENHAIN"
        Me.RadioButton_HEIDENHAIN.UseVisualStyleBackColor = True
        '
        'RadioButton_FANUC
        '
        Me.RadioButton_FANUC.AutoSize = True
        Me.RadioButton_FANUC.Checked = True
        Me.RadioButton_FANUC.Location = New System.Drawing.Point(20, 30)
        Me.RadioButton_FANUC.Name = "RadioButton_FANUC"
        Me.RadioButton_FANUC.Size = New System.Drawing.Size(61, 17)
        Me.RadioButton_FANUC.TabIndex = 3
        Me.RadioButton_FANUC.TabStop = True
        Me.RadioButton_FANUC.Text = "FANUC"
        Me.RadioButton_FANUC.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(172, 299)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(88, 23)
        Me.Button_OK.TabIndex = 4
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_ZRUSIT
        '
        Me.Button_ZRUSIT.Location = New System.Drawing.Point(14, 299)
        Me.Button_ZRUSIT.Name = "Button_ZRUSIT"
        Me.Button_ZRUSIT.Size = New System.Drawing.Size(88, 23)
        Me.Button_ZRUSIT.TabIndex = 5
        Me.Button_ZRUSIT.Text = "Zrušiť"
        Me.Button_ZRUSIT.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 64)
        Me.Panel1.TabIndex = 6
        '
        'GroupBox_vystup
        '
        Me.GroupBox_vystup.Controls.Add(Me.RadioButton_FANUC)
        Me.GroupBox_vystup.Controls.Add(Me.RadioButton_HEIDENHAIN)
        Me.GroupBox_vystup.Location = New System.Drawing.Point(14, 129)
        Me.GroupBox_vystup.Name = "GroupBox_vystup"
        Me.GroupBox_vystup.Size = New System.Drawing.Size(244, 92)
        Me.GroupBox_vystup.TabIndex = 7
        Me.GroupBox_vystup.TabStop = False
        Me.GroupBox_vystup.Text = "Výstup:"
        '
        'CheckBox_zvyrazni_syntax
        '
        Me.CheckBox_zvyrazni_syntax.AutoSize = True
        Me.CheckBox_zvyrazni_syntax.Location = New System.Drawing.Point(34, 238)
        Me.CheckBox_zvyrazni_syntax.Name = "CheckBox_zvyrazni_syntax"
        Me.CheckBox_zvyrazni_syntax.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox_zvyrazni_syntax.TabIndex = 8
        Me.CheckBox_zvyrazni_syntax.Text = "Farebný výstup bloku"
        Me.CheckBox_zvyrazni_syntax.UseVisualStyleBackColor = True
        '
        'CheckBox_otvorit_simulator
        '
        Me.CheckBox_otvorit_simulator.AutoSize = True
        Me.CheckBox_otvorit_simulator.Location = New System.Drawing.Point(34, 261)
        Me.CheckBox_otvorit_simulator.Name = "CheckBox_otvorit_simulator"
        Me.CheckBox_otvorit_simulator.Size = New System.Drawing.Size(102, 17)
        Me.CheckBox_otvorit_simulator.TabIndex = 9
        Me.CheckBox_otvorit_simulator.Text = "Otvoriť simulátor"
        Me.CheckBox_otvorit_simulator.UseVisualStyleBackColor = True
        '
        'Form_vyber_postup_pre_nc_kod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 334)
        Me.Controls.Add(Me.CheckBox_otvorit_simulator)
        Me.Controls.Add(Me.CheckBox_zvyrazni_syntax)
        Me.Controls.Add(Me.GroupBox_vystup)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button_ZRUSIT)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_postup)
        Me.Controls.Add(Me.ComboBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_vyber_postup_pre_nc_kod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Výstup do CNC kódu"
        Me.TopMost = True
        Me.GroupBox_vystup.ResumeLayout(False)
        Me.GroupBox_vystup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' DropDownList style stops free typing, so only listed items can be chosen, and nothing is
    ''' selected until items are added.
    ''' </summary>
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label_postup As System.Windows.Forms.Label
    Friend WithEvents RadioButton_HEIDENHAIN As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' FANUC is checked by default in InitializeComponent, so the dialog opens with FANUC as the
    ''' chosen output.
    ''' </summary>
    Friend WithEvents RadioButton_FANUC As System.Windows.Forms.RadioButton
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_ZRUSIT As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox_vystup As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_zvyrazni_syntax As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_otvorit_simulator As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Both branches end the same way, so any change of dialect leaves the simulator box enabled
    ''' and unchecked. Both radio buttons sit in GroupBox_vystup, so this handler runs on every
    ''' switch, in either direction.
    ''' </summary>
    Private Sub RadioButton_HEIDENHAIN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_HEIDENHAIN.CheckedChanged
        If RadioButton_HEIDENHAIN.Checked = True Then
            CheckBox_otvorit_simulator.Enabled = True
            ' Clearing the box on each switch means the user has to opt in to the simulator again
            ' after changing the output.
            CheckBox_otvorit_simulator.Checked = False
        ElseIf RadioButton_HEIDENHAIN.Checked <> True Then
            CheckBox_otvorit_simulator.Enabled = True
            CheckBox_otvorit_simulator.Checked = False
        Else

        End If


    End Sub

    ''' <summary>
    ''' This only enables the simulator box. Clearing it is left to the HEIDENHAIN handler, which
    ''' also runs when FANUC becomes checked.
    ''' </summary>
    Private Sub RadioButton_FANUC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_FANUC.CheckedChanged
        ' When FANUC becomes unchecked this line does nothing; that switch is handled in the
        ' HEIDENHAIN handler.
        If RadioButton_FANUC.Checked = True Then CheckBox_otvorit_simulator.Enabled = True
    End Sub

    Private Sub Button_ZRUSIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZRUSIT.Click
        ' No DialogResult is set here, so a caller using ShowDialog gets Cancel.
        Close()

    End Sub

    ''' <summary>
    ''' This handler leaves e.Cancel untouched, so it does not stop a close from the Zrušiť button
    ''' or from the window's own close control.
    ''' </summary>
    Private Sub Form_vyber_postup_pre_nc_kod_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

End Class
