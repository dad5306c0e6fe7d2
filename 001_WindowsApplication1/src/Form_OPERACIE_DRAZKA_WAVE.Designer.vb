<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OPERACIE_DRAZKA_WAVE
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
    Friend WithEvents RadioButton_strana_B As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_strana_A As System.Windows.Forms.RadioButton
    Friend WithEvents ListBox_drazka_wave_profily As System.Windows.Forms.ListBox
    Friend WithEvents Button_zmazat As System.Windows.Forms.Button
    Friend WithEvents Button_pridaj_profil As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_prisuv As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_posuv As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_otacky As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_prisuv As System.Windows.Forms.Label
    Friend WithEvents Label_priemer_nastroja As System.Windows.Forms.Label
    Friend WithEvents Label_posuv As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_priemer_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_otacky As System.Windows.Forms.Label
    Friend WithEvents Label_profily As System.Windows.Forms.Label
    Friend WithEvents Label_nazov_operacie As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_operacie As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_z_do_zaberu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_start_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_nabeh_Z_do_zaberu As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_prejazd As System.Windows.Forms.Label
    Friend WithEvents Label_cielova_z As System.Windows.Forms.Label
    Friend WithEvents Label_hlbka_zaberu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ubytok_na_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_startovacia_z As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents NumericUpDown_predlzit_koniec As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_predlzit_koniec As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_predlzit_start As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_predlzit_start As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_ZRUSIT As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_sirka_drazky As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_sirka_drazky As System.Windows.Forms.Label
    Friend WithEvents CheckBox_zarezanie As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_zaber_ap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_zaber_ap As System.Windows.Forms.Label
    Friend WithEvents CheckBox_susledne As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_medzizaber_v_rohoch As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_hlbka_zaberu_spiraly As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_zarezanie_hlbka_zaberu As System.Windows.Forms.Label
    Friend WithEvents Label_zarezanie_ap As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_zaber_ap_spirala As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_zarezanie_percento_polomeru As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_percento_polomeru_nastroja_pre_zarezanie As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_pridavok_xy As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_pridavok_xy As System.Windows.Forms.Label
    Friend WithEvents CheckBox_ucelene_zony As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_posuv_prejazdu_ku_dalsiemu_zaberu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_posuv_prejazdu_ku_dalsiemu As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents NumericUpDown_nabeh_do_zaberu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_nabeh_polomer As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_vybeh_zo_zaberu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_vybeh_polomer As System.Windows.Forms.Label
    Friend WithEvents GroupBox_zarezanie As System.Windows.Forms.GroupBox
End Class
