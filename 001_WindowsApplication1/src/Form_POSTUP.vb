<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has no initializer, so it holds the default value of Form1.FREZOVACIE_OPERACIE until code
    ''' assigns it.
    ''' </summary>
    Private TYP_OPERACIE As Form1.FREZOVACIE_OPERACIE
    ''' <summary>
    ''' Starts False for every new instance of the form.
    ''' </summary>
    Private IGNORUJ_VYBER_LISTBOX As Boolean = False
    ''' <summary>
    ''' Starts at -1, the value ListBox.SelectedIndex reports when no item is selected.
    ''' </summary>
    Private POSLEDNY_SELEKTOVANY_INDEX_LISTBOX_POSTUP As Integer = -1

    ''' <summary>
    ''' Controls are Nothing until InitializeComponent runs, so any setup must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, when
            ' they may already be finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures the base form is still disposed even if disposing the components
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
        Me.ListBox_POSTUP = New System.Windows.Forms.ListBox()
        Me.ComboBox_POSTUP = New System.Windows.Forms.ComboBox()
        Me.Label_aktualny_postup = New System.Windows.Forms.Label()
        Me.Panel_nastroj_vrtak = New System.Windows.Forms.Panel()
        Me.Panel_nastroj_freza = New System.Windows.Forms.Panel()
        Me.Panel_nastroj_T_fr = New System.Windows.Forms.Panel()
        Me.Panel_nastroj_ZAVITNIK = New System.Windows.Forms.Panel()
        Me.Panel_nastroj_POLOTOVAR = New System.Windows.Forms.Panel()
        Me.Panel_nastroj_FR_ZAV = New System.Windows.Forms.Panel()
        Me.LabeL_TYP_NASTROJ = New System.Windows.Forms.Label()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Panel_IKONA_NUL_BOD = New System.Windows.Forms.Panel()
        Me.Label_NAZOV_NUL_BODU = New System.Windows.Forms.Label()
        Me.Label_operacie_komentar = New System.Windows.Forms.Label()
        Me.Panel_OPERACIE4 = New System.Windows.Forms.Panel()
        Me.Label_TYP_OPERACIE = New System.Windows.Forms.Label()
        Me.Panel_OPERACIE3 = New System.Windows.Forms.Panel()
        Me.Panel_OPERACIE1 = New System.Windows.Forms.Panel()
        Me.Panel_OPERACIE2 = New System.Windows.Forms.Panel()
        Me.Button_novy_postup = New System.Windows.Forms.Button()
        Me.Button_up_arrow = New System.Windows.Forms.Button()
        Me.Button_down_arrow = New System.Windows.Forms.Button()
        Me.Button_delete_item = New System.Windows.Forms.Button()
        Me.Button_copy_item = New System.Windows.Forms.Button()
        Me.Label_nastroje = New System.Windows.Forms.Label()
        Me.Label_komentar_nastroj = New System.Windows.Forms.Label()
        Me.Label_operacie = New System.Windows.Forms.Label()
        Me.Panel_OPERACIE5 = New System.Windows.Forms.Panel()
        Me.Panel_OPERACIE6 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'ListBox_POSTUP
        '
        Me.ListBox_POSTUP.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox_POSTUP.FormattingEnabled = True
        Me.ListBox_POSTUP.ItemHeight = 18
        Me.ListBox_POSTUP.Location = New System.Drawing.Point(10, 320)
        Me.ListBox_POSTUP.Name = "ListBox_POSTUP"
        Me.ListBox_POSTUP.Size = New System.Drawing.Size(284, 256)
        Me.ListBox_POSTUP.TabIndex = 0
        '
        'ComboBox_POSTUP
        '
        Me.ComboBox_POSTUP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_POSTUP.FormattingEnabled = True
        Me.ComboBox_POSTUP.Location = New System.Drawing.Point(12, 74)
        Me.ComboBox_POSTUP.Name = "ComboBox_POSTUP"
        Me.ComboBox_POSTUP.Size = New System.Drawing.Size(282, 21)
        Me.ComboBox_POSTUP.TabIndex = 1
        '
        'Label_aktualny_postup
        '
        Me.Label_aktualny_postup.AutoSize = True
        Me.Label_aktualny_postup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_aktualny_postup.Location = New System.Drawing.Point(12, 58)
        Me.Label_aktualny_postup.Name = "Label_aktualny_postup"
        Me.Label_aktualny_postup.Size = New System.Drawing.Size(102, 13)
        Me.Label_aktualny_postup.TabIndex = 2
        Me.Label_aktualny_postup.Text = "Aktuálny postup:"
        '
        'Panel_nastroj_vrtak
        '
        Me.Panel_nastroj_vrtak.Location = New System.Drawing.Point(16, 128)
        Me.Panel_nastroj_vrtak.Name = "Panel_nastroj_vrtak"
        Me.Panel_nastroj_vrtak.Size = New System.Drawing.Size(32, 32)
        Me.Panel_nastroj_vrtak.TabIndex = 3
        '
        'Panel_nastroj_freza
        '
        Me.Panel_nastroj_freza.Location = New System.Drawing.Point(92, 128)
        Me.Panel_nastroj_freza.Name = "Panel_nastroj_freza"
        Me.Panel_nastroj_freza.Size = New System.Drawing.Size(32, 32)
        Me.Panel_nastroj_freza.TabIndex = 4
        '
        'Panel_nastroj_T_fr
        '
        Me.Panel_nastroj_T_fr.Location = New System.Drawing.Point(130, 128)
        Me.Panel_nastroj_T_fr.Name = "Panel_nastroj_T_fr"
        Me.Panel_nastroj_T_fr.Size = New System.Drawing.Size(32, 32)
        Me.Panel_nastroj_T_fr.TabIndex = 4
        '
        'Panel_nastroj_ZAVITNIK
        '
        Me.Panel_nastroj_ZAVITNIK.Location = New System.Drawing.Point(53, 128)
        Me.Panel_nastroj_ZAVITNIK.Name = "Panel_nastroj_ZAVITNIK"
        Me.Panel_nastroj_ZAVITNIK.Size = New System.Drawing.Size(32, 32)
        Me.Panel_nastroj_ZAVITNIK.TabIndex = 7
        '
        'Panel_nastroj_POLOTOVAR
        '
        Me.Panel_nastroj_POLOTOVAR.Location = New System.Drawing.Point(168, 128)
        Me.Panel_nastroj_POLOTOVAR.Name = "Panel_nastroj_POLOTOVAR"
        Me.Panel_nastroj_POLOTOVAR.Size = New System.Drawing.Size(32, 32)
        Me.Panel_nastroj_POLOTOVAR.TabIndex = 6
        '
        'Panel_nastroj_FR_ZAV
        '
        Me.Panel_nastroj_FR_ZAV.Location = New System.Drawing.Point(206, 128)
        Me.Panel_nastroj_FR_ZAV.Name = "Panel_nastroj_FR_ZAV"
        Me.Panel_nastroj_FR_ZAV.Size = New System.Drawing.Size(32, 32)
        Me.Panel_nastroj_FR_ZAV.TabIndex = 5
        '
        'LabeL_TYP_NASTROJ
        '
        Me.LabeL_TYP_NASTROJ.AutoSize = True
        Me.LabeL_TYP_NASTROJ.Location = New System.Drawing.Point(232, 174)
        Me.LabeL_TYP_NASTROJ.Name = "LabeL_TYP_NASTROJ"
        Me.LabeL_TYP_NASTROJ.Size = New System.Drawing.Size(45, 13)
        Me.LabeL_TYP_NASTROJ.TabIndex = 5
        Me.LabeL_TYP_NASTROJ.Text = "Label22"
        Me.LabeL_TYP_NASTROJ.Visible = False
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(219, 582)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(77, 31)
        Me.Button_ok.TabIndex = 7
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Panel_IKONA_NUL_BOD
        '
        Me.Panel_IKONA_NUL_BOD.Location = New System.Drawing.Point(10, 301)
        Me.Panel_IKONA_NUL_BOD.Name = "Panel_IKONA_NUL_BOD"
        Me.Panel_IKONA_NUL_BOD.Size = New System.Drawing.Size(16, 16)
        Me.Panel_IKONA_NUL_BOD.TabIndex = 8
        '
        'Label_NAZOV_NUL_BODU
        '
        Me.Label_NAZOV_NUL_BODU.AutoSize = True
        Me.Label_NAZOV_NUL_BODU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_NAZOV_NUL_BODU.Location = New System.Drawing.Point(32, 304)
        Me.Label_NAZOV_NUL_BODU.Name = "Label_NAZOV_NUL_BODU"
        Me.Label_NAZOV_NUL_BODU.Size = New System.Drawing.Size(45, 13)
        Me.Label_NAZOV_NUL_BODU.TabIndex = 9
        Me.Label_NAZOV_NUL_BODU.Text = "Label2"
        '
        'Label_operacie_komentar
        '
        Me.Label_operacie_komentar.AutoSize = True
        Me.Label_operacie_komentar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_operacie_komentar.Location = New System.Drawing.Point(12, 266)
        Me.Label_operacie_komentar.Name = "Label_operacie_komentar"
        Me.Label_operacie_komentar.Size = New System.Drawing.Size(0, 13)
        Me.Label_operacie_komentar.TabIndex = 9
        '
        'Panel_OPERACIE4
        '
        Me.Panel_OPERACIE4.Location = New System.Drawing.Point(130, 231)
        Me.Panel_OPERACIE4.Name = "Panel_OPERACIE4"
        Me.Panel_OPERACIE4.Size = New System.Drawing.Size(32, 32)
        Me.Panel_OPERACIE4.TabIndex = 7
        '
        'Label_TYP_OPERACIE
        '
        Me.Label_TYP_OPERACIE.AutoSize = True
        Me.Label_TYP_OPERACIE.Location = New System.Drawing.Point(232, 272)
        Me.Label_TYP_OPERACIE.Name = "Label_TYP_OPERACIE"
        Me.Label_TYP_OPERACIE.Size = New System.Drawing.Size(45, 13)
        Me.Label_TYP_OPERACIE.TabIndex = 6
        Me.Label_TYP_OPERACIE.Text = "Label22"
        Me.Label_TYP_OPERACIE.Visible = False
        '
        'Panel_OPERACIE3
        '
        Me.Panel_OPERACIE3.Location = New System.Drawing.Point(92, 231)
        Me.Panel_OPERACIE3.Name = "Panel_OPERACIE3"
        Me.Panel_OPERACIE3.Size = New System.Drawing.Size(32, 32)
        Me.Panel_OPERACIE3.TabIndex = 4
        '
        'Panel_OPERACIE1
        '
        Me.Panel_OPERACIE1.Location = New System.Drawing.Point(16, 231)
        Me.Panel_OPERACIE1.Name = "Panel_OPERACIE1"
        Me.Panel_OPERACIE1.Size = New System.Drawing.Size(32, 32)
        Me.Panel_OPERACIE1.TabIndex = 3
        '
        'Panel_OPERACIE2
        '
        Me.Panel_OPERACIE2.Location = New System.Drawing.Point(54, 231)
        Me.Panel_OPERACIE2.Name = "Panel_OPERACIE2"
        Me.Panel_OPERACIE2.Size = New System.Drawing.Size(32, 32)
        Me.Panel_OPERACIE2.TabIndex = 4
        '
        'Button_novy_postup
        '
        Me.Button_novy_postup.Location = New System.Drawing.Point(12, 12)
        Me.Button_novy_postup.Name = "Button_novy_postup"
        Me.Button_novy_postup.Size = New System.Drawing.Size(284, 27)
        Me.Button_novy_postup.TabIndex = 13
        Me.Button_novy_postup.Text = "Nový postup"
        Me.Button_novy_postup.UseVisualStyleBackColor = True
        '
        'Button_up_arrow
        '
        Me.Button_up_arrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_up_arrow.Location = New System.Drawing.Point(300, 320)
        Me.Button_up_arrow.Name = "Button_up_arrow"
        Me.Button_up_arrow.Size = New System.Drawing.Size(17, 29)
        Me.Button_up_arrow.TabIndex = 20
        Me.Button_up_arrow.UseVisualStyleBackColor = True
        '
        'Button_down_arrow
        '
        Me.Button_down_arrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_down_arrow.Location = New System.Drawing.Point(300, 355)
        Me.Button_down_arrow.Name = "Button_down_arrow"
        Me.Button_down_arrow.Size = New System.Drawing.Size(17, 29)
        Me.Button_down_arrow.TabIndex = 21
        Me.Button_down_arrow.UseVisualStyleBackColor = True
        '
        'Button_delete_item
        '
        Me.Button_delete_item.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_delete_item.Location = New System.Drawing.Point(300, 425)
        Me.Button_delete_item.Name = "Button_delete_item"
        Me.Button_delete_item.Size = New System.Drawing.Size(17, 29)
        Me.Button_delete_item.TabIndex = 22
        Me.Button_delete_item.UseVisualStyleBackColor = True
        '
        'Button_copy_item
        '
        Me.Button_copy_item.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_copy_item.Location = New System.Drawing.Point(300, 390)
        Me.Button_copy_item.Name = "Button_copy_item"
        Me.Button_copy_item.Size = New System.Drawing.Size(17, 29)
        Me.Button_copy_item.TabIndex = 23
        Me.Button_copy_item.UseVisualStyleBackColor = True
        '
        'Label_nastroje
        '
        Me.Label_nastroje.AutoSize = True
        Me.Label_nastroje.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_nastroje.Location = New System.Drawing.Point(12, 109)
        Me.Label_nastroje.Name = "Label_nastroje"
        Me.Label_nastroje.Size = New System.Drawing.Size(52, 13)
        Me.Label_nastroje.TabIndex = 24
        Me.Label_nastroje.Text = "Label22"
        '
        'Label_komentar_nastroj
        '
        Me.Label_komentar_nastroj.AutoSize = True
        Me.Label_komentar_nastroj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_komentar_nastroj.Location = New System.Drawing.Point(12, 163)
        Me.Label_komentar_nastroj.Name = "Label_komentar_nastroj"
        Me.Label_komentar_nastroj.Size = New System.Drawing.Size(0, 13)
        Me.Label_komentar_nastroj.TabIndex = 8
        '
        'Label_operacie
        '
        Me.Label_operacie.AutoSize = True
        Me.Label_operacie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_operacie.Location = New System.Drawing.Point(12, 212)
        Me.Label_operacie.Name = "Label_operacie"
        Me.Label_operacie.Size = New System.Drawing.Size(52, 13)
        Me.Label_operacie.TabIndex = 25
        Me.Label_operacie.Text = "Label22"
        '
        'Panel_OPERACIE5
        '
        Me.Panel_OPERACIE5.Location = New System.Drawing.Point(168, 231)
        Me.Panel_OPERACIE5.Name = "Panel_OPERACIE5"
        Me.Panel_OPERACIE5.Size = New System.Drawing.Size(32, 32)
        Me.Panel_OPERACIE5.TabIndex = 8
        '
        'Panel_OPERACIE6
        '
        Me.Panel_OPERACIE6.Location = New System.Drawing.Point(206, 231)
        Me.Panel_OPERACIE6.Name = "Panel_OPERACIE6"
        Me.Panel_OPERACIE6.Size = New System.Drawing.Size(32, 32)
        Me.Panel_OPERACIE6.TabIndex = 9
        '
        'Form_POSTUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 622)
        Me.Controls.Add(Me.Panel_OPERACIE6)
        Me.Controls.Add(Me.Panel_OPERACIE5)
        Me.Controls.Add(Me.Label_operacie)
        Me.Controls.Add(Me.Label_operacie_komentar)
        Me.Controls.Add(Me.Label_komentar_nastroj)
        Me.Controls.Add(Me.Panel_OPERACIE4)
        Me.Controls.Add(Me.Label_TYP_OPERACIE)
        Me.Controls.Add(Me.Label_nastroje)
        Me.Controls.Add(Me.Panel_OPERACIE3)
        Me.Controls.Add(Me.Button_copy_item)
        Me.Controls.Add(Me.Panel_OPERACIE1)
        Me.Controls.Add(Me.Panel_nastroj_T_fr)
        Me.Controls.Add(Me.Panel_OPERACIE2)
        Me.Controls.Add(Me.Panel_nastroj_ZAVITNIK)
        Me.Controls.Add(Me.Button_delete_item)
        Me.Controls.Add(Me.Panel_nastroj_POLOTOVAR)
        Me.Controls.Add(Me.Button_down_arrow)
        Me.Controls.Add(Me.Panel_nastroj_FR_ZAV)
        Me.Controls.Add(Me.Button_up_arrow)
        Me.Controls.Add(Me.LabeL_TYP_NASTROJ)
        Me.Controls.Add(Me.Button_novy_postup)
        Me.Controls.Add(Me.Panel_nastroj_vrtak)
        Me.Controls.Add(Me.Panel_nastroj_freza)
        Me.Controls.Add(Me.Label_NAZOV_NUL_BODU)
        Me.Controls.Add(Me.Panel_IKONA_NUL_BOD)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Label_aktualny_postup)
        Me.Controls.Add(Me.ComboBox_POSTUP)
        Me.Controls.Add(Me.ListBox_POSTUP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_POSTUP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Frézovací postup"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Items are owner-drawn at a fixed 18-pixel height, so the list shows nothing unless a
    ''' DrawItem handler paints each item.
    ''' </summary>
    Friend WithEvents ListBox_POSTUP As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Uses the DropDownList style, so the user can only pick one of its items and cannot type
    ''' text.
    ''' </summary>
    Friend WithEvents ComboBox_POSTUP As System.Windows.Forms.ComboBox
    Friend WithEvents Label_aktualny_postup As System.Windows.Forms.Label
    ''' <summary>
    ''' The six 32-pixel tool panels share the row at y = 128, about 38 pixels apart; left to right
    ''' they run vrtak, ZAVITNIK, freza, T_fr, POLOTOVAR, FR_ZAV, which is not the declaration
    ''' order.
    ''' </summary>
    Friend WithEvents Panel_nastroj_vrtak As System.Windows.Forms.Panel
    Friend WithEvents Panel_nastroj_freza As System.Windows.Forms.Panel
    Friend WithEvents Panel_nastroj_T_fr As System.Windows.Forms.Panel
    ''' <summary>
    ''' Ends at y = 613 (582 plus height 31), inside the 622-pixel client area; the designer sets no
    ''' DialogResult on it.
    ''' </summary>
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    ''' <summary>
    ''' A 16-pixel icon at (10, 301), just above the list that starts at y = 320, with
    ''' Label_NAZOV_NUL_BODU beside it at x = 32.
    ''' </summary>
    Friend WithEvents Panel_IKONA_NUL_BOD As System.Windows.Forms.Panel
    Friend WithEvents Label_NAZOV_NUL_BODU As System.Windows.Forms.Label
    ''' <summary>
    ''' The OPERACIE panels form a row at y = 231 with the same x positions as the tool row,
    ''' numbered 1 to 6 from left to right.
    ''' </summary>
    Friend WithEvents Panel_OPERACIE3 As System.Windows.Forms.Panel
    Friend WithEvents Panel_OPERACIE1 As System.Windows.Forms.Panel
    Friend WithEvents Panel_OPERACIE2 As System.Windows.Forms.Panel
    Friend WithEvents Button_novy_postup As System.Windows.Forms.Button
    ''' <summary>
    ''' Created with Visible set to False, so text set here is not shown unless code makes the label
    ''' visible.
    ''' </summary>
    Friend WithEvents LabeL_TYP_NASTROJ As System.Windows.Forms.Label
    Friend WithEvents Label_TYP_OPERACIE As System.Windows.Forms.Label
    Friend WithEvents Panel_nastroj_FR_ZAV As System.Windows.Forms.Panel
    ''' <summary>
    ''' The four flat buttons form a column at x = 300, right of the list, 35 pixels apart: up at
    ''' 320, down at 355, copy at 390, delete at 425.
    ''' </summary>
    Friend WithEvents Button_up_arrow As System.Windows.Forms.Button
    Friend WithEvents Button_down_arrow As System.Windows.Forms.Button
    Friend WithEvents Button_delete_item As System.Windows.Forms.Button
    Friend WithEvents Button_copy_item As System.Windows.Forms.Button
    Friend WithEvents Panel_nastroj_POLOTOVAR As System.Windows.Forms.Panel
    Friend WithEvents Panel_nastroj_ZAVITNIK As System.Windows.Forms.Panel
    Friend WithEvents Panel_OPERACIE4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' AutoSize with empty text gives it zero width at first; it widens to fit any text set, below
    ''' the operation row at y = 266.
    ''' </summary>
    Friend WithEvents Label_operacie_komentar As System.Windows.Forms.Label
    Friend WithEvents Label_nastroje As System.Windows.Forms.Label
    Friend WithEvents Label_komentar_nastroj As System.Windows.Forms.Label
    Friend WithEvents Label_operacie As System.Windows.Forms.Label
    Friend WithEvents Panel_OPERACIE5 As System.Windows.Forms.Panel
    Friend WithEvents Panel_OPERACIE6 As System.Windows.Forms.Panel
End Class
