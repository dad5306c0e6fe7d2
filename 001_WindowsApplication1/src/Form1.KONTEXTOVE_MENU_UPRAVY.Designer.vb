Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip_ZAOBLIT_DVE_PRIAMKY As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_ZAOBLIT_PRIAMKA_KRUH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_ZAOBLIT_KRUH_KRUH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_PROFIL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_PRIPNUT_TVAR As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents Panel_sprite_to_profile As System.Windows.Forms.Panel
    Friend WithEvents Panel_move As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip_POSUNUTIE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_PROFIL_SETTING As System.Windows.Forms.Panel
    Friend WithEvents Panel_KVADRATURA As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
