<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_OPERACIE_RIADKOVAT_ZAOBLENIE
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
    Friend WithEvents CheckBox_POZITIVNY_NEGATIVNY As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents RadioButton_strana_A As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_strana_B As System.Windows.Forms.RadioButton
    Friend WithEvents Label_strategia As System.Windows.Forms.Label
    Friend WithEvents ComboBox_strategia As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_rovinna_oblast_na_spodu As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_strma_stena_na_zaciatku As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown_pridavok_XY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_pridavok_XY As System.Windows.Forms.Label
    Friend WithEvents Label_polomer_zaoblenia As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_polomer_zaoblenia As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel_nahlad As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown_radius_nastroja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_zaoblenie_nastroja As System.Windows.Forms.Label
    Friend WithEvents Label_nazov_operacie As System.Windows.Forms.Label
    Friend WithEvents TextBox_nazov_operacie As System.Windows.Forms.TextBox
    Friend WithEvents ListBox_riadkovat_zaoblenie_profily As System.Windows.Forms.ListBox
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
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label_nabeh_na_bezpecne_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_najazd_na_bezpecne_Z As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_drsnost As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_prejazd_z As System.Windows.Forms.Label
    Friend WithEvents Label_hlbka_zaberu As System.Windows.Forms.Label
    Friend WithEvents Label_startovacia_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ubytok_na_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_cielova_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox_zaciatok_nabehu As System.Windows.Forms.ComboBox
    Friend WithEvents Label_predlz_koniec As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_nabeh As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_predlz_zaciatok As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_nabeh As System.Windows.Forms.Label
    Friend WithEvents Label_predlz_zaciatok As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_predlz_koniec As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd_cez_uzatvorenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_zaciatok_nabehu As System.Windows.Forms.Label
    Friend WithEvents Label_prejzd_cez_uzatvorenie As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_ZRUSIT As System.Windows.Forms.Button
End Class
