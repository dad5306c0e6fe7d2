' Holds the window for a set of numeric, choice and option settings laid out over tab pages, with
' labels beside numeric up-down boxes, combo boxes, a check box and a pair of radio buttons. Its
' controls are created and arranged by InitializeComponent, which the constructor calls first.
' Dispose then releases the component container and the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_OPERACIE_PROFILOVAT
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses, and Friend
    ''' makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents NumericUpDown_nabeh_Z_do_zaberu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_prejazd_z As System.Windows.Forms.Label
    Friend WithEvents Label_hlbka_zaberu As System.Windows.Forms.Label
    Friend WithEvents Label_startovacia_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ubytok_na_zaber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_cielova_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_cielova_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_start_hlbka As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_prejazd_cez_uzatvorenie As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_prejzd_cez_uzatvorenie As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_predlz_koniec As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_predlz_zaciatok As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_predlz_koniec As System.Windows.Forms.Label
    Friend WithEvents Label_predlz_zaciatok As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_kratky_prejazd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_kratky_prejazd_do_vzdialenosti As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents NumericUpDown_minimany_r_vo_vnutry_rohu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_minimalny_radius_v_rohu As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_pridavok_XY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_pridavok_XY As System.Windows.Forms.Label
    Friend WithEvents GroupBox_typ_kratkeho_prejazdu As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_kratky_prejazd_rychloposuvom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_kratky_prejazd_pracovnym_posuvom As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label_typ_nabehu As System.Windows.Forms.Label
    Friend WithEvents ComboBox_typ_nabehu As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_rovnaky_nabeh_vybeh As System.Windows.Forms.CheckBox
    Friend WithEvents Label_strategia As System.Windows.Forms.Label
    Friend WithEvents ComboBox_strategia As System.Windows.Forms.ComboBox
    Friend WithEvents Label_zaciatok_nabehu As System.Windows.Forms.Label
    Friend WithEvents ComboBox_zaciatok_nabehu As System.Windows.Forms.ComboBox
    Friend WithEvents Label_typ_vybehu As System.Windows.Forms.Label
    Friend WithEvents ComboBox_typ_vybehu As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Starts at -1, the same value a ComboBox reports as SelectedIndex when nothing is selected,
    ''' so it matches no real item until it is set.
    ''' </summary>
    Dim COMBO_BOX_VYBEH_OLD_VALUE As Integer = -1

    ''' <summary>
    ''' InitializeComponent must run before anything touches the control fields, because they stay
    ''' Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even when disposing the component
        ' container throws.
        Try
            ' A False disposing value means the call came from finalization, where other managed
            ' objects must not be touched. The Nothing check covers forms that never created the
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
