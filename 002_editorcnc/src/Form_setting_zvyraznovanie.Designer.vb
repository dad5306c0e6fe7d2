<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_setting_zvyraznovanie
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ListBox_vylucit_z_adresy = New System.Windows.Forms.ListBox()
        Me.CheckBox_vratit_iba_prvy_vyskyt = New System.Windows.Forms.CheckBox()
        Me.Panel_farba_ramcek = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel_farba_pozadia = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel_farba_pisma = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_pre_iba_cely_vyraz = New System.Windows.Forms.TextBox()
        Me.CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo = New System.Windows.Forms.CheckBox()
        Me.CheckBox_musi_obsahovat_cely = New System.Windows.Forms.CheckBox()
        Me.CheckBox_hladat_iba_vyraz = New System.Windows.Forms.CheckBox()
        Me.TextBox_hladany_vyraz_musi_obsahovat = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox_zaciatok_na_zaciatku_retazca = New System.Windows.Forms.CheckBox()
        Me.CheckBox_koniec_na_konci_retazca = New System.Windows.Forms.CheckBox()
        Me.TextBox_jeden_za_koncom_nesmie_bit = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_jeden_pred_zaciatkom_nesmie_bit = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_max_dlzka = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_limitovana_dlzka = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_nazov = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_hladany_vyraz_start = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_hladany_vyraz_nesmie_obsahovat = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_hladany_vyraz_koniec = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ComboBox_za_vyskytom_pridruzit = New System.Windows.Forms.ComboBox()
        Me.ComboBox_pred_vyskytom_pridruzit = New System.Windows.Forms.ComboBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.NumericUpDown_max_dlzka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 73)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(206, 407)
        Me.ListBox1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Pridať"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(776, 486)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Ok"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 486)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Zrušiť"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(224, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(631, 468)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ComboBox_pred_vyskytom_pridruzit)
        Me.TabPage1.Controls.Add(Me.ComboBox_za_vyskytom_pridruzit)
        Me.TabPage1.Controls.Add(Me.ListBox_vylucit_z_adresy)
        Me.TabPage1.Controls.Add(Me.CheckBox_vratit_iba_prvy_vyskyt)
        Me.TabPage1.Controls.Add(Me.Panel_farba_ramcek)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Panel_farba_pozadia)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Panel_farba_pisma)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.TextBox_pre_iba_cely_vyraz)
        Me.TabPage1.Controls.Add(Me.CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo)
        Me.TabPage1.Controls.Add(Me.CheckBox_musi_obsahovat_cely)
        Me.TabPage1.Controls.Add(Me.CheckBox_hladat_iba_vyraz)
        Me.TabPage1.Controls.Add(Me.TextBox_hladany_vyraz_musi_obsahovat)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.CheckBox_zaciatok_na_zaciatku_retazca)
        Me.TabPage1.Controls.Add(Me.CheckBox_koniec_na_konci_retazca)
        Me.TabPage1.Controls.Add(Me.TextBox_jeden_za_koncom_nesmie_bit)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TextBox_jeden_pred_zaciatkom_nesmie_bit)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_max_dlzka)
        Me.TabPage1.Controls.Add(Me.CheckBox_limitovana_dlzka)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.TextBox_nazov)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.TextBox_hladany_vyraz_start)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TextBox_hladany_vyraz_nesmie_obsahovat)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TextBox_hladany_vyraz_koniec)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(623, 442)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Adresy"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ListBox_vylucit_z_adresy
        '
        Me.ListBox_vylucit_z_adresy.FormattingEnabled = True
        Me.ListBox_vylucit_z_adresy.Location = New System.Drawing.Point(388, 266)
        Me.ListBox_vylucit_z_adresy.Name = "ListBox_vylucit_z_adresy"
        Me.ListBox_vylucit_z_adresy.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox_vylucit_z_adresy.Size = New System.Drawing.Size(206, 95)
        Me.ListBox_vylucit_z_adresy.TabIndex = 11
        '
        'CheckBox_vratit_iba_prvy_vyskyt
        '
        Me.CheckBox_vratit_iba_prvy_vyskyt.AutoSize = True
        Me.CheckBox_vratit_iba_prvy_vyskyt.Location = New System.Drawing.Point(22, 34)
        Me.CheckBox_vratit_iba_prvy_vyskyt.Name = "CheckBox_vratit_iba_prvy_vyskyt"
        Me.CheckBox_vratit_iba_prvy_vyskyt.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox_vratit_iba_prvy_vyskyt.TabIndex = 37
        Me.CheckBox_vratit_iba_prvy_vyskyt.Text = "Vrátiť iba prvý výskyt"
        Me.CheckBox_vratit_iba_prvy_vyskyt.UseVisualStyleBackColor = True
        '
        'Panel_farba_ramcek
        '
        Me.Panel_farba_ramcek.Location = New System.Drawing.Point(432, 194)
        Me.Panel_farba_ramcek.Name = "Panel_farba_ramcek"
        Me.Panel_farba_ramcek.Size = New System.Drawing.Size(34, 29)
        Me.Panel_farba_ramcek.TabIndex = 36
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(385, 244)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Vylúčiť z adresy"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(429, 172)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Farba rámček"
        '
        'Panel_farba_pozadia
        '
        Me.Panel_farba_pozadia.Location = New System.Drawing.Point(432, 116)
        Me.Panel_farba_pozadia.Name = "Panel_farba_pozadia"
        Me.Panel_farba_pozadia.Size = New System.Drawing.Size(34, 29)
        Me.Panel_farba_pozadia.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(429, 94)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Farba pozadia"
        '
        'Panel_farba_pisma
        '
        Me.Panel_farba_pisma.Location = New System.Drawing.Point(432, 39)
        Me.Panel_farba_pisma.Name = "Panel_farba_pisma"
        Me.Panel_farba_pisma.Size = New System.Drawing.Size(34, 29)
        Me.Panel_farba_pisma.TabIndex = 32
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(429, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Farba písma"
        '
        'TextBox_pre_iba_cely_vyraz
        '
        Me.TextBox_pre_iba_cely_vyraz.Location = New System.Drawing.Point(211, 55)
        Me.TextBox_pre_iba_cely_vyraz.Name = "TextBox_pre_iba_cely_vyraz"
        Me.TextBox_pre_iba_cely_vyraz.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_pre_iba_cely_vyraz.TabIndex = 30
        Me.TextBox_pre_iba_cely_vyraz.Text = "G"
        '
        'CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo
        '
        Me.CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo.AutoSize = True
        Me.CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo.Location = New System.Drawing.Point(211, 266)
        Me.CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo.Name = "CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo"
        Me.CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo.Size = New System.Drawing.Size(121, 17)
        Me.CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo.TabIndex = 29
        Me.CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo.Text = "Zohľadniť množstvo"
        Me.CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo.UseVisualStyleBackColor = True
        '
        'CheckBox_musi_obsahovat_cely
        '
        Me.CheckBox_musi_obsahovat_cely.AutoSize = True
        Me.CheckBox_musi_obsahovat_cely.Location = New System.Drawing.Point(211, 243)
        Me.CheckBox_musi_obsahovat_cely.Name = "CheckBox_musi_obsahovat_cely"
        Me.CheckBox_musi_obsahovat_cely.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox_musi_obsahovat_cely.TabIndex = 28
        Me.CheckBox_musi_obsahovat_cely.Text = "Celý ako je"
        Me.CheckBox_musi_obsahovat_cely.UseVisualStyleBackColor = True
        '
        'CheckBox_hladat_iba_vyraz
        '
        Me.CheckBox_hladat_iba_vyraz.AutoSize = True
        Me.CheckBox_hladat_iba_vyraz.Location = New System.Drawing.Point(22, 57)
        Me.CheckBox_hladat_iba_vyraz.Name = "CheckBox_hladat_iba_vyraz"
        Me.CheckBox_hladat_iba_vyraz.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox_hladat_iba_vyraz.TabIndex = 26
        Me.CheckBox_hladat_iba_vyraz.Text = "Hladať iba výraz"
        Me.CheckBox_hladat_iba_vyraz.UseVisualStyleBackColor = True
        '
        'TextBox_hladany_vyraz_musi_obsahovat
        '
        Me.TextBox_hladany_vyraz_musi_obsahovat.Location = New System.Drawing.Point(211, 217)
        Me.TextBox_hladany_vyraz_musi_obsahovat.Name = "TextBox_hladany_vyraz_musi_obsahovat"
        Me.TextBox_hladany_vyraz_musi_obsahovat.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_hladany_vyraz_musi_obsahovat.TabIndex = 25
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 220)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Vo vnútry musí obsahovať"
        '
        'CheckBox_zaciatok_na_zaciatku_retazca
        '
        Me.CheckBox_zaciatok_na_zaciatku_retazca.AutoSize = True
        Me.CheckBox_zaciatok_na_zaciatku_retazca.Location = New System.Drawing.Point(211, 93)
        Me.CheckBox_zaciatok_na_zaciatku_retazca.Name = "CheckBox_zaciatok_na_zaciatku_retazca"
        Me.CheckBox_zaciatok_na_zaciatku_retazca.Size = New System.Drawing.Size(164, 17)
        Me.CheckBox_zaciatok_na_zaciatku_retazca.TabIndex = 21
        Me.CheckBox_zaciatok_na_zaciatku_retazca.Text = "Začiatok na začiatku ratazca"
        Me.CheckBox_zaciatok_na_zaciatku_retazca.UseVisualStyleBackColor = True
        '
        'CheckBox_koniec_na_konci_retazca
        '
        Me.CheckBox_koniec_na_konci_retazca.AutoSize = True
        Me.CheckBox_koniec_na_konci_retazca.Location = New System.Drawing.Point(211, 142)
        Me.CheckBox_koniec_na_konci_retazca.Name = "CheckBox_koniec_na_konci_retazca"
        Me.CheckBox_koniec_na_konci_retazca.Size = New System.Drawing.Size(155, 17)
        Me.CheckBox_koniec_na_konci_retazca.TabIndex = 20
        Me.CheckBox_koniec_na_konci_retazca.Text = "Koniec až na konci ratazca"
        Me.CheckBox_koniec_na_konci_retazca.UseVisualStyleBackColor = True
        '
        'TextBox_jeden_za_koncom_nesmie_bit
        '
        Me.TextBox_jeden_za_koncom_nesmie_bit.Location = New System.Drawing.Point(212, 412)
        Me.TextBox_jeden_za_koncom_nesmie_bit.Name = "TextBox_jeden_za_koncom_nesmie_bit"
        Me.TextBox_jeden_za_koncom_nesmie_bit.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_jeden_za_koncom_nesmie_bit.TabIndex = 18
        Me.TextBox_jeden_za_koncom_nesmie_bit.Text = "#*+-/[]"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 396)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(172, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "prvý za koncom nesmie obsahovať"
        '
        'TextBox_jeden_pred_zaciatkom_nesmie_bit
        '
        Me.TextBox_jeden_pred_zaciatkom_nesmie_bit.Location = New System.Drawing.Point(212, 372)
        Me.TextBox_jeden_pred_zaciatkom_nesmie_bit.Name = "TextBox_jeden_pred_zaciatkom_nesmie_bit"
        Me.TextBox_jeden_pred_zaciatkom_nesmie_bit.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_jeden_pred_zaciatkom_nesmie_bit.TabIndex = 16
        Me.TextBox_jeden_pred_zaciatkom_nesmie_bit.Text = "#*+-/[]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 355)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Za vyskytom pridružiť:"
        '
        'NumericUpDown_max_dlzka
        '
        Me.NumericUpDown_max_dlzka.Location = New System.Drawing.Point(243, 301)
        Me.NumericUpDown_max_dlzka.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_max_dlzka.Name = "NumericUpDown_max_dlzka"
        Me.NumericUpDown_max_dlzka.Size = New System.Drawing.Size(68, 20)
        Me.NumericUpDown_max_dlzka.TabIndex = 14
        Me.NumericUpDown_max_dlzka.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox_limitovana_dlzka
        '
        Me.CheckBox_limitovana_dlzka.AutoSize = True
        Me.CheckBox_limitovana_dlzka.Location = New System.Drawing.Point(138, 302)
        Me.CheckBox_limitovana_dlzka.Name = "CheckBox_limitovana_dlzka"
        Me.CheckBox_limitovana_dlzka.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox_limitovana_dlzka.TabIndex = 13
        Me.CheckBox_limitovana_dlzka.Text = "Limitivaná"
        Me.CheckBox_limitovana_dlzka.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 303)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Maximalna dlžka"
        '
        'TextBox_nazov
        '
        Me.TextBox_nazov.Location = New System.Drawing.Point(212, 10)
        Me.TextBox_nazov.Name = "TextBox_nazov"
        Me.TextBox_nazov.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_nazov.TabIndex = 11
        Me.TextBox_nazov.Text = "Komentár"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Názov"
        '
        'TextBox_hladany_vyraz_start
        '
        Me.TextBox_hladany_vyraz_start.Location = New System.Drawing.Point(211, 116)
        Me.TextBox_hladany_vyraz_start.Name = "TextBox_hladany_vyraz_start"
        Me.TextBox_hladany_vyraz_start.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_hladany_vyraz_start.TabIndex = 9
        Me.TextBox_hladany_vyraz_start.Text = "("
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Začiatok"
        '
        'TextBox_hladany_vyraz_nesmie_obsahovat
        '
        Me.TextBox_hladany_vyraz_nesmie_obsahovat.Location = New System.Drawing.Point(211, 191)
        Me.TextBox_hladany_vyraz_nesmie_obsahovat.Name = "TextBox_hladany_vyraz_nesmie_obsahovat"
        Me.TextBox_hladany_vyraz_nesmie_obsahovat.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_hladany_vyraz_nesmie_obsahovat.TabIndex = 7
        Me.TextBox_hladany_vyraz_nesmie_obsahovat.Text = "*-;:@"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Vo vnútry nesmie obsahovať"
        '
        'TextBox_hladany_vyraz_koniec
        '
        Me.TextBox_hladany_vyraz_koniec.Location = New System.Drawing.Point(211, 165)
        Me.TextBox_hladany_vyraz_koniec.Name = "TextBox_hladany_vyraz_koniec"
        Me.TextBox_hladany_vyraz_koniec.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_hladany_vyraz_koniec.TabIndex = 5
        Me.TextBox_hladany_vyraz_koniec.Text = ")"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Koniec"
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(623, 442)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Filter"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(623, 442)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Čísla"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(623, 442)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Makro"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(151, 41)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(67, 23)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "Upraviť"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(12, 41)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(123, 23)
        Me.Button6.TabIndex = 10
        Me.Button6.Text = "Zmazať"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'ComboBox_za_vyskytom_pridruzit
        '
        Me.ComboBox_za_vyskytom_pridruzit.FormattingEnabled = True
        Me.ComboBox_za_vyskytom_pridruzit.Items.AddRange(New Object() {"Cele číslo", "Plávajúce číslo", "Retazec", "Nič"})
        Me.ComboBox_za_vyskytom_pridruzit.Location = New System.Drawing.Point(22, 372)
        Me.ComboBox_za_vyskytom_pridruzit.Name = "ComboBox_za_vyskytom_pridruzit"
        Me.ComboBox_za_vyskytom_pridruzit.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_za_vyskytom_pridruzit.TabIndex = 38
        '
        'ComboBox_pred_vyskytom_pridruzit
        '
        Me.ComboBox_pred_vyskytom_pridruzit.FormattingEnabled = True
        Me.ComboBox_pred_vyskytom_pridruzit.Items.AddRange(New Object() {"Cele číslo", "Plávajúce číslo", "Retazec", "Nič"})
        Me.ComboBox_pred_vyskytom_pridruzit.Location = New System.Drawing.Point(22, 412)
        Me.ComboBox_pred_vyskytom_pridruzit.Name = "ComboBox_pred_vyskytom_pridruzit"
        Me.ComboBox_pred_vyskytom_pridruzit.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_pred_vyskytom_pridruzit.TabIndex = 39
        '
        'Form_setting_zvyraznovanie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 518)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form_setting_zvyraznovanie"
        Me.Text = "Nastavenie zvýraznovania textu"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NumericUpDown_max_dlzka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_hladany_vyraz_nesmie_obsahovat As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_hladany_vyraz_koniec As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_nazov As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_hladany_vyraz_start As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_jeden_za_koncom_nesmie_bit As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_jeden_pred_zaciatkom_nesmie_bit As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_max_dlzka As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_limitovana_dlzka As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_zaciatok_na_zaciatku_retazca As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_koniec_na_konci_retazca As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_hladany_vyraz_musi_obsahovat As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_hladat_iba_vyraz As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CheckBox_musi_obsahovat_cely As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_vo_vnitry_musi_bit_zohladnit_mnozstvo As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_pre_iba_cely_vyraz As System.Windows.Forms.TextBox
    Friend WithEvents Panel_farba_ramcek As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel_farba_pozadia As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel_farba_pisma As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents CheckBox_vratit_iba_prvy_vyskyt As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox_vylucit_z_adresy As System.Windows.Forms.ListBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_pred_vyskytom_pridruzit As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_za_vyskytom_pridruzit As System.Windows.Forms.ComboBox
End Class
