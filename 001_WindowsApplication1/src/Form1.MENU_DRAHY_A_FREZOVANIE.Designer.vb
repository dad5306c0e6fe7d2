Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents OProgrameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_DRAW_TEXT As System.Windows.Forms.Panel
    Friend WithEvents Panel_MAGNET As System.Windows.Forms.Panel
    Friend WithEvents Panel_ZAOBLIT_PRIAMKA_KRUH As System.Windows.Forms.Panel
    Friend WithEvents Panel_KOLMICA_PRIAMKA As System.Windows.Forms.Panel
    Friend WithEvents PorovnajToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NastavenieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_ZATVOR_PROGRAM As System.Windows.Forms.Panel
    Friend WithEvents Stavovy_riadok As System.Windows.Forms.Label
    Friend WithEvents Panel_MINIMALIZUJ_PROGRAM As System.Windows.Forms.Panel
    Friend WithEvents PANEL_WINDOWED_PROGRAM As System.Windows.Forms.Panel
    Friend WithEvents Panel_zaobli_kruh_kruh As System.Windows.Forms.Panel
    Friend WithEvents Panel_EKVIDISTANTA As System.Windows.Forms.Panel
    Friend WithEvents ProfilToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeteovaťToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_EDITOR As System.Windows.Forms.Panel
    Friend WithEvents Panel_PROFIL As System.Windows.Forms.Panel
    Friend WithEvents VlastnostiInterpolacieCNCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterpolaciaOblukuPre0360CNCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterpoláciaUseckaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KalkulacieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NábehovéParametreZNormályToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_NUL_BOD As System.Windows.Forms.Panel
    Friend WithEvents FrézovanieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NulovýBodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OperacieSProfilomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransformáciaPodľaPočiatkuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_POSTUP As System.Windows.Forms.Panel
    Friend WithEvents NovýPosupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NastavenieToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PostprocesorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PolotovarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DráhaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VKruzniciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiadkyMedziÚsečkamiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OblúkÚsečkouToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DvaRiadkyNapojenieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IdentifikátoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PredlžiťKružnicuOdBoduToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PredlzPriamkuOdBoduToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
