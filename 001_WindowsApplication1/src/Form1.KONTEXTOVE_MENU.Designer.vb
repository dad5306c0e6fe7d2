Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ParametreKótToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DveSústredneKružniceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KvadratúraObdlžnikovToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriamkovaKota2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EkvidistantaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriamkaPriamkaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriamkaKruhToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KruhPriamkaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KruhKruhToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OblukDoBoduToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PANEL_VIEW_PORT_NEW As System.Windows.Forms.Panel
    Friend WithEvents Panel_C_troma_bodmi As System.Windows.Forms.Panel
    Friend WithEvents Panel_hystoria_list As System.Windows.Forms.Panel
    Friend WithEvents Panel_C_dvoma_bodmi As System.Windows.Forms.Panel
    Friend WithEvents Panel_n_uholnik As System.Windows.Forms.Panel
    Friend WithEvents Panel_save_sprite As System.Windows.Forms.Panel
    Friend WithEvents Panel_insert_sprite As System.Windows.Forms.Panel
    Friend WithEvents Panel_LANGUAGE_SETTING As System.Windows.Forms.Panel
    Friend WithEvents Panel_DXF_import As System.Windows.Forms.Panel
    Friend WithEvents Panel_register As System.Windows.Forms.Panel
    Friend WithEvents Panel_SCALE As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStrip_DRAW_POINT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_DRAW_LINE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_DRAW_ARC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_FUNKCIE_CAM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip_FUNKCIE_CAD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_STRIHANIE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_KOLMICA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_LINEARNE_POLE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_KRUHOVE_POLE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_ZMENA_MIERKY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_ZKOSIT_ZAOBLIT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_NULOVY_BOD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_POSTUP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_NC_KOD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_ZRKADLENIE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_TEXT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_ZKOSIT_DVE_PRIAMKY As System.Windows.Forms.ToolStripMenuItem
End Class
