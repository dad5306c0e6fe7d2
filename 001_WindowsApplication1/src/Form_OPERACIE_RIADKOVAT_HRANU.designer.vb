<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OPERACIE_RIADKOVAT_HRANU
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label_nazov_operacie As System.Windows.Forms.Label
    Friend WithEvents RadioButton_strana_B As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_nazov_operacie As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_strana_A As System.Windows.Forms.RadioButton
    Friend WithEvents ListBox_riadkovat_hranu_profily As System.Windows.Forms.ListBox
    Friend WithEvents Button_pridaj_profil As System.Windows.Forms.Button
    Friend WithEvents Button_zmazaz As System.Windows.Forms.Button
    Friend WithEvents Label_otacky As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_priemer_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv As System.Windows.Forms.Label
    Friend WithEvents Label_priemer_nastroja As System.Windows.Forms.Label
    Friend WithEvents Label_prisuv As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_otacky As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_posuv As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prisuv As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_ZRUSIT As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_radius_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_zaoblenie_nastroja As System.Windows.Forms.Label
    Friend WithEvents Label_uhol_hrany As System.Windows.Forms.Label
    Friend WithEvents Label_dlzka_hrany As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_uhol_hrany As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_dlzka_hrany As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel_nahlad As System.Windows.Forms.Panel
    Friend WithEvents Label_prejazd_z As System.Windows.Forms.Label
    Friend WithEvents Label_hlbka_zaberu As System.Windows.Forms.Label
    Friend WithEvents Label_startovacia_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ubytok_na_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_cielova_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_drsnost As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd_cez_uzatvorenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_prejzd_cez_uzatvorenie As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_predlz_koniec As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_predlz_zaciatok As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_predlz_koniec As System.Windows.Forms.Label
    Friend WithEvents Label_predlz_zaciatok As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_pridavok_XY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_pridavok_XY As System.Windows.Forms.Label
    Friend WithEvents CheckBox_rovinna_oblast_na_spodu As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_strma_stena_na_zaciatku As System.Windows.Forms.CheckBox
    Friend WithEvents Label_zaciatok_nabehu As System.Windows.Forms.Label
    Friend WithEvents ComboBox_zaciatok_nabehu As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_nabeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_dlzka_nabehu As System.Windows.Forms.Label
    Friend WithEvents Label_strategia As System.Windows.Forms.Label
    Friend WithEvents ComboBox_strategia As System.Windows.Forms.ComboBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label_bezpecne_zarezanie As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_najazd_na_bezpecne_Z As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
End Class
