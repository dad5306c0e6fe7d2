Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents BodNaProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProstredieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PozadieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_GRID_SETTING As System.Windows.Forms.Panel
    Friend WithEvents Panel_GRID_LOOKING As System.Windows.Forms.Panel
    Friend WithEvents Panel_ANTIALIAS As System.Windows.Forms.Panel
    Friend WithEvents Panel_ZOOM_ZERO As System.Windows.Forms.Panel
    Friend WithEvents Panel_ZOOM_MINUS As System.Windows.Forms.Panel
    Friend WithEvents Panel_ZOOM_PLUS As System.Windows.Forms.Panel
    Friend WithEvents Panel_MOVE_LEFT As System.Windows.Forms.Panel
    Friend WithEvents Panel_MOVE_RIGHT As System.Windows.Forms.Panel
    Friend WithEvents Panel_MOVE_UP As System.Windows.Forms.Panel
    Friend WithEvents Panel_MOVE_DOWN As System.Windows.Forms.Panel
    Friend WithEvents Panel_ROTATE_LEFT As System.Windows.Forms.Panel
    Friend WithEvents Panel_ROTATE_RIGHT As System.Windows.Forms.Panel
    Friend WithEvents Panel_NEXT_VIEW As System.Windows.Forms.Panel
    Friend WithEvents Panel_PLANE_FIT As System.Windows.Forms.Panel
    Friend WithEvents Panel_SAVE_FILE As System.Windows.Forms.Panel
    Friend WithEvents Panel_OPEN_FILE As System.Windows.Forms.Panel
    Friend WithEvents OblúkStartovacimBodomAStredomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Casovac_zastavenia_mysi As System.Windows.Forms.Timer
    Friend WithEvents ŠpirálaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KružnicaTromaBodmiNaOblukuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ŠpirálovéZarezanieZToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VýškyHlbkyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZarezaťPoŠpiraleARozísťToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObjektWaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_objekty As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_operacie As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_cnc As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_pohlad As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_subor As System.Windows.Forms.GroupBox
    Friend WithEvents Panel_POLOTOVAR As System.Windows.Forms.Panel
    Friend WithEvents ZoznamPolotovarovToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_NEW_PROJECT As System.Windows.Forms.Panel
    Friend WithEvents KótaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PriamkováToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OblúkováKruznicaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PolomerováToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PriemerovaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DvePriamkyUholToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PriamkaToolStripMenuItem As ToolStripMenuItem
End Class
