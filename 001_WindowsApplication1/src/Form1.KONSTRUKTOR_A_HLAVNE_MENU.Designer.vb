Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SúborToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UložiťToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtvoriťToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KoniecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BodyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VložiťToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÚsečkyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OblúkyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PohľadyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StrihaťToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZDvochBodovToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VložiťToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RozdeliťToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RozdeliťToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_FARBA_POZADIA As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents OdsadiťToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RádiusMedziÚsečkamiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MriežkaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinovaťToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents NovýProjektToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_kreslenie_useka As System.Windows.Forms.Panel
    Friend WithEvents Panel_line_definition As System.Windows.Forms.Panel
    Friend WithEvents Panel_kreslenie_kruznice As System.Windows.Forms.Panel
    Friend WithEvents Panel_cursor_select As System.Windows.Forms.Panel
    Friend WithEvents Panel_insert_point As System.Windows.Forms.Panel
    Friend WithEvents Panel_KOTA As System.Windows.Forms.Panel
    Friend WithEvents Panel_CUTTING As System.Windows.Forms.Panel
    Friend WithEvents Panel_RADIUS_TWO_LINES As System.Windows.Forms.Panel
    Friend WithEvents PomocToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_MIRROR As System.Windows.Forms.Panel
    Friend WithEvents Panel_LINEAR_ARRAY As System.Windows.Forms.Panel
    Friend WithEvents Panel_KRUHOVE_POLE As System.Windows.Forms.Panel
    Friend WithEvents Panel_FORWARD As System.Windows.Forms.Panel
    Friend WithEvents Panel_BACKWARD As System.Windows.Forms.Panel
    Friend WithEvents Panel_zkosit_hrany As System.Windows.Forms.Panel

End Class
