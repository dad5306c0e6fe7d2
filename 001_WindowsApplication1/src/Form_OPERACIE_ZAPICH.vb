' A Windows Forms designer partial class holding labels, two combo boxes and two numeric up-down
' controls, plus a remembered combo value; its disposal frees the component container before the
' base form's own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_OPERACIE_ZAPICH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starting at -1, which is what SelectedIndex reports when nothing is selected, means this
    ''' matches no real item index until it is assigned.
    ''' </summary>
    Dim COMBO_BOX_VYBEH_OLD_VALUE As Integer = -1

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is disposed even if disposing the components throws.
        Try
            ' Managed components are released only on an explicit Dispose call and only when the
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents Label_typ_definicie_hlbky As System.Windows.Forms.Label
    Friend WithEvents ComboBox_typ_definicie As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_dlzka_ostria As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_dlzka_ostria As System.Windows.Forms.Label
    Friend WithEvents Label_start_z As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_start_z As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_typ_vybehu As System.Windows.Forms.Label
    Friend WithEvents ComboBox_typ_vybehu As System.Windows.Forms.ComboBox
End Class
