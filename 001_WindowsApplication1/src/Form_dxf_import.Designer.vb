<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_dxf_import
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button_zrus = New System.Windows.Forms.Button()
        Me.Button_ok = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_open_dxf = New System.Windows.Forms.Button()
        Me.CheckBox_lines = New System.Windows.Forms.CheckBox()
        Me.CheckBox_arcs = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LWPOLYLINE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_POLYLINE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_circle = New System.Windows.Forms.CheckBox()
        Me.CheckBox_spline = New System.Windows.Forms.CheckBox()
        Me.Label_nazov_geometrie = New System.Windows.Forms.Label()
        Me.TextBox_nazov_geomerie = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 43)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox1.Size = New System.Drawing.Size(114, 251)
        Me.ListBox1.TabIndex = 0
        '
        'Button_zrus
        '
        Me.Button_zrus.Location = New System.Drawing.Point(12, 448)
        Me.Button_zrus.Name = "Button_zrus"
        Me.Button_zrus.Size = New System.Drawing.Size(82, 23)
        Me.Button_zrus.TabIndex = 2
        Me.Button_zrus.Text = "Zrušiť"
        Me.Button_zrus.UseVisualStyleBackColor = True
        '
        'Button_ok
        '
        Me.Button_ok.Location = New System.Drawing.Point(439, 448)
        Me.Button_ok.Name = "Button_ok"
        Me.Button_ok.Size = New System.Drawing.Size(82, 23)
        Me.Button_ok.TabIndex = 3
        Me.Button_ok.Text = "Ok"
        Me.Button_ok.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(132, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(389, 282)
        Me.Panel1.TabIndex = 4
        '
        'Button_open_dxf
        '
        Me.Button_open_dxf.Location = New System.Drawing.Point(12, 12)
        Me.Button_open_dxf.Name = "Button_open_dxf"
        Me.Button_open_dxf.Size = New System.Drawing.Size(114, 25)
        Me.Button_open_dxf.TabIndex = 5
        Me.Button_open_dxf.Text = "Open DXF file"
        Me.Button_open_dxf.UseVisualStyleBackColor = True
        '
        'CheckBox_lines
        '
        Me.CheckBox_lines.AutoSize = True
        Me.CheckBox_lines.Checked = True
        Me.CheckBox_lines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_lines.Location = New System.Drawing.Point(13, 300)
        Me.CheckBox_lines.Name = "CheckBox_lines"
        Me.CheckBox_lines.Size = New System.Drawing.Size(57, 17)
        Me.CheckBox_lines.TabIndex = 6
        Me.CheckBox_lines.Text = "LINES"
        Me.CheckBox_lines.UseVisualStyleBackColor = True
        '
        'CheckBox_arcs
        '
        Me.CheckBox_arcs.AutoSize = True
        Me.CheckBox_arcs.Checked = True
        Me.CheckBox_arcs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_arcs.Location = New System.Drawing.Point(13, 323)
        Me.CheckBox_arcs.Name = "CheckBox_arcs"
        Me.CheckBox_arcs.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox_arcs.TabIndex = 7
        Me.CheckBox_arcs.Text = "ARCS"
        Me.CheckBox_arcs.UseVisualStyleBackColor = True
        '
        'CheckBox_LWPOLYLINE
        '
        Me.CheckBox_LWPOLYLINE.AutoSize = True
        Me.CheckBox_LWPOLYLINE.Location = New System.Drawing.Point(13, 346)
        Me.CheckBox_LWPOLYLINE.Name = "CheckBox_LWPOLYLINE"
        Me.CheckBox_LWPOLYLINE.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox_LWPOLYLINE.TabIndex = 8
        Me.CheckBox_LWPOLYLINE.Text = "LWPOLYLINE"
        Me.CheckBox_LWPOLYLINE.UseVisualStyleBackColor = True
        '
        'CheckBox_POLYLINE
        '
        Me.CheckBox_POLYLINE.AutoSize = True
        Me.CheckBox_POLYLINE.Location = New System.Drawing.Point(13, 369)
        Me.CheckBox_POLYLINE.Name = "CheckBox_POLYLINE"
        Me.CheckBox_POLYLINE.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox_POLYLINE.TabIndex = 9
        Me.CheckBox_POLYLINE.Text = "POLYLINE"
        Me.CheckBox_POLYLINE.UseVisualStyleBackColor = True
        '
        'CheckBox_circle
        '
        Me.CheckBox_circle.AutoSize = True
        Me.CheckBox_circle.Checked = True
        Me.CheckBox_circle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_circle.Location = New System.Drawing.Point(208, 300)
        Me.CheckBox_circle.Name = "CheckBox_circle"
        Me.CheckBox_circle.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_circle.TabIndex = 10
        Me.CheckBox_circle.Text = "CIRCLE"
        Me.CheckBox_circle.UseVisualStyleBackColor = True
        '
        'CheckBox_spline
        '
        Me.CheckBox_spline.AutoSize = True
        Me.CheckBox_spline.Location = New System.Drawing.Point(208, 323)
        Me.CheckBox_spline.Name = "CheckBox_spline"
        Me.CheckBox_spline.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_spline.TabIndex = 11
        Me.CheckBox_spline.Text = "SPLINE"
        Me.CheckBox_spline.UseVisualStyleBackColor = True
        '
        'Label_nazov_geometrie
        '
        Me.Label_nazov_geometrie.AutoSize = True
        Me.Label_nazov_geometrie.Location = New System.Drawing.Point(9, 398)
        Me.Label_nazov_geometrie.Name = "Label_nazov_geometrie"
        Me.Label_nazov_geometrie.Size = New System.Drawing.Size(98, 13)
        Me.Label_nazov_geometrie.TabIndex = 12
        Me.Label_nazov_geometrie.Text = "Nazov gemometrie:"
        '
        'TextBox_nazov_geomerie
        '
        Me.TextBox_nazov_geomerie.Location = New System.Drawing.Point(208, 395)
        Me.TextBox_nazov_geomerie.Name = "TextBox_nazov_geomerie"
        Me.TextBox_nazov_geomerie.Size = New System.Drawing.Size(193, 20)
        Me.TextBox_nazov_geomerie.TabIndex = 13
        Me.TextBox_nazov_geomerie.Text = "Importovaná geometria"
        '
        'Form_dxf_import
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(533, 483)
        Me.Controls.Add(Me.TextBox_nazov_geomerie)
        Me.Controls.Add(Me.Label_nazov_geometrie)
        Me.Controls.Add(Me.CheckBox_spline)
        Me.Controls.Add(Me.CheckBox_circle)
        Me.Controls.Add(Me.CheckBox_POLYLINE)
        Me.Controls.Add(Me.CheckBox_LWPOLYLINE)
        Me.Controls.Add(Me.CheckBox_arcs)
        Me.Controls.Add(Me.CheckBox_lines)
        Me.Controls.Add(Me.Button_open_dxf)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button_ok)
        Me.Controls.Add(Me.Button_zrus)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form_dxf_import"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DXF import"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button_zrus As System.Windows.Forms.Button
    Friend WithEvents Button_ok As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_open_dxf As System.Windows.Forms.Button
    Friend WithEvents CheckBox_lines As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_arcs As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_LWPOLYLINE As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_POLYLINE As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_circle As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_spline As System.Windows.Forms.CheckBox
    Friend WithEvents Label_nazov_geometrie As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_geomerie As System.Windows.Forms.TextBox
End Class
