Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel_CODE = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SúborToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtvoritToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UlozitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UlozitAkoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZatvoritToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HľadaťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NastavenieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NastavenieZvýraznovaniaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MožnostiStrojaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Fanuc_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Heidenhain_SyntaxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_3DVIEW = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_ABS_INC = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_T_ACT = New System.Windows.Forms.TextBox()
        Me.TextBox_X = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_Y = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_Z = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_I = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_J = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_K = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox_R = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox_Q = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox_P = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_T_NEXT = New System.Windows.Forms.TextBox()
        Me.TextBox_F = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_S = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox_H = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_SIZE_Y = New System.Windows.Forms.Label()
        Me.Panel_3D_REFRESH = New System.Windows.Forms.Panel()
        Me.Label_pocet_vykresleni_editora = New System.Windows.Forms.Label()
        Me.Panel_save_file = New System.Windows.Forms.Panel()
        Me.Panel_open_file = New System.Windows.Forms.Panel()
        Me.Panel_new_file = New System.Windows.Forms.Panel()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_CODE
        '
        Me.Panel_CODE.Location = New System.Drawing.Point(12, 65)
        Me.Panel_CODE.Name = "Panel_CODE"
        Me.Panel_CODE.Size = New System.Drawing.Size(553, 759)
        Me.Panel_CODE.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Enabled = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SúborToolStripMenuItem, Me.EditToolStripMenuItem, Me.NastavenieToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1215, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'SúborToolStripMenuItem
        '
        Me.SúborToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NovyToolStripMenuItem, Me.OtvoritToolStripMenuItem, Me.UlozitToolStripMenuItem, Me.UlozitAkoToolStripMenuItem, Me.ZatvoritToolStripMenuItem})
        Me.SúborToolStripMenuItem.Name = "SúborToolStripMenuItem"
        Me.SúborToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.SúborToolStripMenuItem.Text = "Súbor"
        '
        'NovyToolStripMenuItem
        '
        Me.NovyToolStripMenuItem.Name = "NovyToolStripMenuItem"
        Me.NovyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NovyToolStripMenuItem.Text = "Nový"
        '
        'OtvoritToolStripMenuItem
        '
        Me.OtvoritToolStripMenuItem.Name = "OtvoritToolStripMenuItem"
        Me.OtvoritToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OtvoritToolStripMenuItem.Text = "Otvoriť"
        '
        'UlozitToolStripMenuItem
        '
        Me.UlozitToolStripMenuItem.Name = "UlozitToolStripMenuItem"
        Me.UlozitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UlozitToolStripMenuItem.Text = "Uložiť"
        '
        'UlozitAkoToolStripMenuItem
        '
        Me.UlozitAkoToolStripMenuItem.Name = "UlozitAkoToolStripMenuItem"
        Me.UlozitAkoToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UlozitAkoToolStripMenuItem.Text = "Uložiť ako"
        '
        'ZatvoritToolStripMenuItem
        '
        Me.ZatvoritToolStripMenuItem.Name = "ZatvoritToolStripMenuItem"
        Me.ZatvoritToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ZatvoritToolStripMenuItem.Text = "Zatvoriť"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HľadaťToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.EditToolStripMenuItem.Text = "Editovanie"
        '
        'HľadaťToolStripMenuItem
        '
        Me.HľadaťToolStripMenuItem.Name = "HľadaťToolStripMenuItem"
        Me.HľadaťToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.HľadaťToolStripMenuItem.Text = "Hľadať"
        '
        'NastavenieToolStripMenuItem
        '
        Me.NastavenieToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NastavenieZvýraznovaniaToolStripMenuItem, Me.MožnostiStrojaToolStripMenuItem, Me.Fanuc_ToolStripMenuItem, Me.Heidenhain_SyntaxToolStripMenuItem})
        Me.NastavenieToolStripMenuItem.Name = "NastavenieToolStripMenuItem"
        Me.NastavenieToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.NastavenieToolStripMenuItem.Text = "Nastavenie"
        '
        'NastavenieZvýraznovaniaToolStripMenuItem
        '
        Me.NastavenieZvýraznovaniaToolStripMenuItem.Name = "NastavenieZvýraznovaniaToolStripMenuItem"
        Me.NastavenieZvýraznovaniaToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.NastavenieZvýraznovaniaToolStripMenuItem.Text = "Nastavenie zvýraznovania"
        '
        'MožnostiStrojaToolStripMenuItem
        '
        Me.MožnostiStrojaToolStripMenuItem.Name = "MožnostiStrojaToolStripMenuItem"
        Me.MožnostiStrojaToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.MožnostiStrojaToolStripMenuItem.Text = "Možnosti stroja"
        '
        'Fanuc_ToolStripMenuItem
        '
        Me.Fanuc_ToolStripMenuItem.Checked = True
        Me.Fanuc_ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Fanuc_ToolStripMenuItem.Name = "Fanuc_ToolStripMenuItem"
        Me.Fanuc_ToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.Fanuc_ToolStripMenuItem.Text = "Fanuc syntax"
        '
        'Heidenhain_SyntaxToolStripMenuItem
        '
        Me.Heidenhain_SyntaxToolStripMenuItem.Name = "Heidenhain_SyntaxToolStripMenuItem"
        Me.Heidenhain_SyntaxToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.Heidenhain_SyntaxToolStripMenuItem.Text = "Heidenhain syntax"
        '
        'Panel_3DVIEW
        '
        Me.Panel_3DVIEW.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel_3DVIEW.Location = New System.Drawing.Point(571, 65)
        Me.Panel_3DVIEW.Name = "Panel_3DVIEW"
        Me.Panel_3DVIEW.Size = New System.Drawing.Size(553, 759)
        Me.Panel_3DVIEW.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(912, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Abs/Inc"
        '
        'TextBox_ABS_INC
        '
        Me.TextBox_ABS_INC.Enabled = False
        Me.TextBox_ABS_INC.Location = New System.Drawing.Point(94, 13)
        Me.TextBox_ABS_INC.Name = "TextBox_ABS_INC"
        Me.TextBox_ABS_INC.Size = New System.Drawing.Size(43, 20)
        Me.TextBox_ABS_INC.TabIndex = 5
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(94, 65)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(43, 20)
        Me.TextBox2.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Move type"
        '
        'TextBox_T_ACT
        '
        Me.TextBox_T_ACT.Enabled = False
        Me.TextBox_T_ACT.Location = New System.Drawing.Point(217, 13)
        Me.TextBox_T_ACT.Name = "TextBox_T_ACT"
        Me.TextBox_T_ACT.Size = New System.Drawing.Size(45, 20)
        Me.TextBox_T_ACT.TabIndex = 9
        '
        'TextBox_X
        '
        Me.TextBox_X.Enabled = False
        Me.TextBox_X.Location = New System.Drawing.Point(440, 13)
        Me.TextBox_X.Name = "TextBox_X"
        Me.TextBox_X.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_X.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(420, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "X"
        '
        'TextBox_Y
        '
        Me.TextBox_Y.Enabled = False
        Me.TextBox_Y.Location = New System.Drawing.Point(440, 39)
        Me.TextBox_Y.Name = "TextBox_Y"
        Me.TextBox_Y.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Y.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(420, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Y"
        '
        'TextBox_Z
        '
        Me.TextBox_Z.Enabled = False
        Me.TextBox_Z.Location = New System.Drawing.Point(440, 65)
        Me.TextBox_Z.Name = "TextBox_Z"
        Me.TextBox_Z.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Z.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(420, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Z"
        '
        'TextBox_I
        '
        Me.TextBox_I.Enabled = False
        Me.TextBox_I.Location = New System.Drawing.Point(574, 13)
        Me.TextBox_I.Name = "TextBox_I"
        Me.TextBox_I.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_I.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(554, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "I"
        '
        'TextBox_J
        '
        Me.TextBox_J.Enabled = False
        Me.TextBox_J.Location = New System.Drawing.Point(574, 39)
        Me.TextBox_J.Name = "TextBox_J"
        Me.TextBox_J.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_J.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(554, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "J"
        '
        'TextBox_K
        '
        Me.TextBox_K.Enabled = False
        Me.TextBox_K.Location = New System.Drawing.Point(574, 65)
        Me.TextBox_K.Name = "TextBox_K"
        Me.TextBox_K.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_K.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(554, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "K"
        '
        'TextBox_R
        '
        Me.TextBox_R.Enabled = False
        Me.TextBox_R.Location = New System.Drawing.Point(711, 65)
        Me.TextBox_R.Name = "TextBox_R"
        Me.TextBox_R.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_R.TabIndex = 29
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(691, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "R"
        '
        'TextBox_Q
        '
        Me.TextBox_Q.Enabled = False
        Me.TextBox_Q.Location = New System.Drawing.Point(711, 39)
        Me.TextBox_Q.Name = "TextBox_Q"
        Me.TextBox_Q.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Q.TabIndex = 27
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(691, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Q"
        '
        'TextBox_P
        '
        Me.TextBox_P.Enabled = False
        Me.TextBox_P.Location = New System.Drawing.Point(711, 13)
        Me.TextBox_P.Name = "TextBox_P"
        Me.TextBox_P.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_P.TabIndex = 25
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(691, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 13)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "P"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(162, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Tool"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(162, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Next tool"
        '
        'TextBox_T_NEXT
        '
        Me.TextBox_T_NEXT.Enabled = False
        Me.TextBox_T_NEXT.Location = New System.Drawing.Point(217, 39)
        Me.TextBox_T_NEXT.Name = "TextBox_T_NEXT"
        Me.TextBox_T_NEXT.Size = New System.Drawing.Size(45, 20)
        Me.TextBox_T_NEXT.TabIndex = 43
        '
        'TextBox_F
        '
        Me.TextBox_F.Enabled = False
        Me.TextBox_F.Location = New System.Drawing.Point(299, 39)
        Me.TextBox_F.Name = "TextBox_F"
        Me.TextBox_F.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_F.TabIndex = 41
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(279, 42)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "F"
        '
        'TextBox_S
        '
        Me.TextBox_S.Enabled = False
        Me.TextBox_S.Location = New System.Drawing.Point(299, 13)
        Me.TextBox_S.Name = "TextBox_S"
        Me.TextBox_S.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_S.TabIndex = 39
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(279, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 13)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "S"
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(94, 39)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(43, 20)
        Me.TextBox4.TabIndex = 45
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 13)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Inch/mm"
        '
        'TextBox_H
        '
        Me.TextBox_H.Enabled = False
        Me.TextBox_H.Location = New System.Drawing.Point(217, 65)
        Me.TextBox_H.Name = "TextBox_H"
        Me.TextBox_H.Size = New System.Drawing.Size(45, 20)
        Me.TextBox_H.TabIndex = 47
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(162, 68)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(15, 13)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "H"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_SIZE_Y)
        Me.GroupBox1.Controls.Add(Me.TextBox_R)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBox_H)
        Me.GroupBox1.Controls.Add(Me.TextBox_ABS_INC)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.TextBox_T_ACT)
        Me.GroupBox1.Controls.Add(Me.TextBox_T_NEXT)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBox_F)
        Me.GroupBox1.Controls.Add(Me.TextBox_X)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TextBox_S)
        Me.GroupBox1.Controls.Add(Me.TextBox_Y)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox_Z)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TextBox_I)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TextBox_Q)
        Me.GroupBox1.Controls.Add(Me.TextBox_J)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TextBox_P)
        Me.GroupBox1.Controls.Add(Me.TextBox_K)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 834)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1009, 94)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        '
        'Label_SIZE_Y
        '
        Me.Label_SIZE_Y.AutoSize = True
        Me.Label_SIZE_Y.Location = New System.Drawing.Point(279, 72)
        Me.Label_SIZE_Y.Name = "Label_SIZE_Y"
        Me.Label_SIZE_Y.Size = New System.Drawing.Size(45, 13)
        Me.Label_SIZE_Y.TabIndex = 49
        Me.Label_SIZE_Y.Text = "Label12"
        '
        'Panel_3D_REFRESH
        '
        Me.Panel_3D_REFRESH.BackColor = System.Drawing.Color.Transparent
        Me.Panel_3D_REFRESH.Location = New System.Drawing.Point(126, 27)
        Me.Panel_3D_REFRESH.Name = "Panel_3D_REFRESH"
        Me.Panel_3D_REFRESH.Size = New System.Drawing.Size(32, 32)
        Me.Panel_3D_REFRESH.TabIndex = 50
        '
        'Label_pocet_vykresleni_editora
        '
        Me.Label_pocet_vykresleni_editora.AutoSize = True
        Me.Label_pocet_vykresleni_editora.Location = New System.Drawing.Point(366, 39)
        Me.Label_pocet_vykresleni_editora.Name = "Label_pocet_vykresleni_editora"
        Me.Label_pocet_vykresleni_editora.Size = New System.Drawing.Size(45, 13)
        Me.Label_pocet_vykresleni_editora.TabIndex = 51
        Me.Label_pocet_vykresleni_editora.Text = "Label12"
        Me.Label_pocet_vykresleni_editora.Visible = False
        '
        'Panel_save_file
        '
        Me.Panel_save_file.BackColor = System.Drawing.Color.Transparent
        Me.Panel_save_file.Location = New System.Drawing.Point(50, 27)
        Me.Panel_save_file.Name = "Panel_save_file"
        Me.Panel_save_file.Size = New System.Drawing.Size(32, 32)
        Me.Panel_save_file.TabIndex = 52
        '
        'Panel_open_file
        '
        Me.Panel_open_file.BackColor = System.Drawing.Color.Transparent
        Me.Panel_open_file.Location = New System.Drawing.Point(88, 27)
        Me.Panel_open_file.Name = "Panel_open_file"
        Me.Panel_open_file.Size = New System.Drawing.Size(32, 32)
        Me.Panel_open_file.TabIndex = 53
        '
        'Panel_new_file
        '
        Me.Panel_new_file.BackColor = System.Drawing.Color.Transparent
        Me.Panel_new_file.Location = New System.Drawing.Point(12, 27)
        Me.Panel_new_file.Name = "Panel_new_file"
        Me.Panel_new_file.Size = New System.Drawing.Size(32, 32)
        Me.Panel_new_file.TabIndex = 51
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1215, 935)
        Me.Controls.Add(Me.Panel_new_file)
        Me.Controls.Add(Me.Panel_open_file)
        Me.Controls.Add(Me.Panel_save_file)
        Me.Controls.Add(Me.Label_pocet_vykresleni_editora)
        Me.Controls.Add(Me.Panel_3D_REFRESH)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel_3DVIEW)
        Me.Controls.Add(Me.Panel_CODE)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GARLATIX CODE EDITOR"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
