Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.SúborToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NovýProjektToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UložiťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OtvoriťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KoniecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PohľadyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MriežkaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DefinovaťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BodyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.VložiťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PorovnajToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ÚsečkyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.StrihaťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZDvochBodovToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RozdeliťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OdsadiťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RádiusMedziÚsečkamiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InterpoláciaUseckaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PredlzPriamkuOdBoduToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OblúkyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.VložiťToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RozdeliťToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.VlastnostiInterpolacieCNCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InterpolaciaOblukuPre0360CNCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OblúkÚsečkouToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OblúkStartovacimBodomAStredomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PredlžiťKružnicuOdBoduToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KružnicaTromaBodmiNaOblukuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OblukDoBoduToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KótaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriamkováToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OblúkováKruznicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PolomerováToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriemerovaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DvePriamkyUholToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriamkaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ParametreKótToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DveSústredneKružniceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriamkovaKota2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProfilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OperacieSProfilomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeteovaťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BodNaProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EkvidistantaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriamkaPriamkaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriamkaKruhToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KruhPriamkaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KruhKruhToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KalkulacieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NábehovéParametreZNormályToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TransformáciaPodľaPočiatkuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IdentifikátoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VýškyHlbkyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KvadratúraObdlžnikovToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FrézovanieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NulovýBodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NovýPosupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PolotovarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZoznamPolotovarovToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NastavenieToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PostprocesorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProstredieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PozadieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PomocToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NastavenieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OProgrameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DráhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VKruzniciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RiadkyMedziÚsečkamiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DvaRiadkyNapojenieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ŠpirálaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ŠpirálovéZarezanieZToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZarezaťPoŠpiraleARozísťToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ObjektWaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel_FARBA_POZADIA = New System.Windows.Forms.Panel
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Panel_KOTA = New System.Windows.Forms.Panel
        Me.Panel_insert_point = New System.Windows.Forms.Panel
        Me.Panel_cursor_select = New System.Windows.Forms.Panel
        Me.Panel_kreslenie_kruznice = New System.Windows.Forms.Panel
        Me.Panel_line_definition = New System.Windows.Forms.Panel
        Me.Panel_kreslenie_useka = New System.Windows.Forms.Panel
        Me.Panel_CUTTING = New System.Windows.Forms.Panel
        Me.Panel_RADIUS_TWO_LINES = New System.Windows.Forms.Panel
        Me.Panel_MIRROR = New System.Windows.Forms.Panel
        Me.Panel_LINEAR_ARRAY = New System.Windows.Forms.Panel
        Me.Panel_KRUHOVE_POLE = New System.Windows.Forms.Panel
        Me.Panel_FORWARD = New System.Windows.Forms.Panel
        Me.Panel_BACKWARD = New System.Windows.Forms.Panel
        Me.Panel_zkosit_hrany = New System.Windows.Forms.Panel
        Me.Panel_DRAW_TEXT = New System.Windows.Forms.Panel
        Me.Panel_MAGNET = New System.Windows.Forms.Panel
        Me.Panel_ZAOBLIT_PRIAMKA_KRUH = New System.Windows.Forms.Panel
        Me.Panel_KOLMICA_PRIAMKA = New System.Windows.Forms.Panel
        Me.Panel_ZATVOR_PROGRAM = New System.Windows.Forms.Panel
        Me.Stavovy_riadok = New System.Windows.Forms.Label
        Me.Panel_MINIMALIZUJ_PROGRAM = New System.Windows.Forms.Panel
        Me.PANEL_WINDOWED_PROGRAM = New System.Windows.Forms.Panel
        Me.Panel_zaobli_kruh_kruh = New System.Windows.Forms.Panel
        Me.Panel_EKVIDISTANTA = New System.Windows.Forms.Panel
        Me.Panel_EDITOR = New System.Windows.Forms.Panel
        Me.Panel_PROFIL = New System.Windows.Forms.Panel
        Me.Panel_NUL_BOD = New System.Windows.Forms.Panel
        Me.Panel_POSTUP = New System.Windows.Forms.Panel
        Me.Panel_GRID_SETTING = New System.Windows.Forms.Panel
        Me.Panel_GRID_LOOKING = New System.Windows.Forms.Panel
        Me.Panel_ANTIALIAS = New System.Windows.Forms.Panel
        Me.Panel_ZOOM_ZERO = New System.Windows.Forms.Panel
        Me.Panel_ZOOM_MINUS = New System.Windows.Forms.Panel
        Me.Panel_ZOOM_PLUS = New System.Windows.Forms.Panel
        Me.Panel_MOVE_LEFT = New System.Windows.Forms.Panel
        Me.Panel_MOVE_RIGHT = New System.Windows.Forms.Panel
        Me.Panel_MOVE_UP = New System.Windows.Forms.Panel
        Me.Panel_MOVE_DOWN = New System.Windows.Forms.Panel
        Me.Panel_ROTATE_LEFT = New System.Windows.Forms.Panel
        Me.Panel_ROTATE_RIGHT = New System.Windows.Forms.Panel
        Me.Panel_NEXT_VIEW = New System.Windows.Forms.Panel
        Me.Panel_PLANE_FIT = New System.Windows.Forms.Panel
        Me.Panel_SAVE_FILE = New System.Windows.Forms.Panel
        Me.Panel_OPEN_FILE = New System.Windows.Forms.Panel
        Me.Casovac_zastavenia_mysi = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox_objekty = New System.Windows.Forms.GroupBox
        Me.Panel_sprite_to_profile = New System.Windows.Forms.Panel
        Me.Panel_save_sprite = New System.Windows.Forms.Panel
        Me.Panel_insert_sprite = New System.Windows.Forms.Panel
        Me.Panel_n_uholnik = New System.Windows.Forms.Panel
        Me.Panel_C_dvoma_bodmi = New System.Windows.Forms.Panel
        Me.Panel_C_troma_bodmi = New System.Windows.Forms.Panel
        Me.GroupBox_operacie = New System.Windows.Forms.GroupBox
        Me.Panel_KVADRATURA = New System.Windows.Forms.Panel
        Me.Panel_move = New System.Windows.Forms.Panel
        Me.Panel_SCALE = New System.Windows.Forms.Panel
        Me.Panel_hystoria_list = New System.Windows.Forms.Panel
        Me.GroupBox_cnc = New System.Windows.Forms.GroupBox
        Me.Panel_PROFIL_SETTING = New System.Windows.Forms.Panel
        Me.Panel_POLOTOVAR = New System.Windows.Forms.Panel
        Me.GroupBox_pohlad = New System.Windows.Forms.GroupBox
        Me.PANEL_VIEW_PORT_NEW = New System.Windows.Forms.Panel
        Me.GroupBox_subor = New System.Windows.Forms.GroupBox
        Me.Panel_DXF_import = New System.Windows.Forms.Panel
        Me.Panel_NEW_PROJECT = New System.Windows.Forms.Panel
        Me.Panel_LANGUAGE_SETTING = New System.Windows.Forms.Panel
        Me.Panel_register = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStrip_DRAW_POINT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_DRAW_LINE = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_DRAW_ARC = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_PROFIL = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip_FUNKCIE_CAD = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_STRIHANIE = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_KOLMICA = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_LINEARNE_POLE = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_KRUHOVE_POLE = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_POSUNUTIE = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_ZMENA_MIERKY = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_ZRKADLENIE = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_TEXT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_ZKOSIT_ZAOBLIT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_ZKOSIT_DVE_PRIAMKY = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_ZAOBLIT_DVE_PRIAMKY = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_ZAOBLIT_PRIAMKA_KRUH = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_ZAOBLIT_KRUH_KRUH = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_PRIPNUT_TVAR = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_FUNKCIE_CAM = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_NULOVY_BOD = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_POSTUP = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip_NC_KOD = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox_objekty.SuspendLayout()
        Me.GroupBox_operacie.SuspendLayout()
        Me.GroupBox_cnc.SuspendLayout()
        Me.GroupBox_pohlad.SuspendLayout()
        Me.GroupBox_subor.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Location = New System.Drawing.Point(374, 177)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(735, 340)
        Me.Panel1.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Enabled = False
        Me.MenuStrip1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SúborToolStripMenuItem, Me.PohľadyToolStripMenuItem, Me.BodyToolStripMenuItem1, Me.ÚsečkyToolStripMenuItem1, Me.OblúkyToolStripMenuItem1, Me.KótaToolStripMenuItem, Me.ProfilToolStripMenuItem, Me.KalkulacieToolStripMenuItem, Me.FrézovanieToolStripMenuItem, Me.NastavenieToolStripMenuItem1, Me.PomocToolStripMenuItem, Me.DráhaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1924, 24)
        Me.MenuStrip1.TabIndex = 17
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'SúborToolStripMenuItem
        '
        Me.SúborToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NovýProjektToolStripMenuItem, Me.UložiťToolStripMenuItem, Me.OtvoriťToolStripMenuItem, Me.KoniecToolStripMenuItem})
        Me.SúborToolStripMenuItem.Name = "SúborToolStripMenuItem"
        Me.SúborToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.SúborToolStripMenuItem.Text = "Súbor"
        '
        'NovýProjektToolStripMenuItem
        '
        Me.NovýProjektToolStripMenuItem.Name = "NovýProjektToolStripMenuItem"
        Me.NovýProjektToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.NovýProjektToolStripMenuItem.Text = "Nový projekt"
        '
        'UložiťToolStripMenuItem
        '
        Me.UložiťToolStripMenuItem.Name = "UložiťToolStripMenuItem"
        Me.UložiťToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.UložiťToolStripMenuItem.Text = "Uložiť"
        '
        'OtvoriťToolStripMenuItem
        '
        Me.OtvoriťToolStripMenuItem.Name = "OtvoriťToolStripMenuItem"
        Me.OtvoriťToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.OtvoriťToolStripMenuItem.Text = "Otvoriť"
        '
        'KoniecToolStripMenuItem
        '
        Me.KoniecToolStripMenuItem.Name = "KoniecToolStripMenuItem"
        Me.KoniecToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.KoniecToolStripMenuItem.Text = "Koniec"
        '
        'PohľadyToolStripMenuItem
        '
        Me.PohľadyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MriežkaToolStripMenuItem})
        Me.PohľadyToolStripMenuItem.Name = "PohľadyToolStripMenuItem"
        Me.PohľadyToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.PohľadyToolStripMenuItem.Text = "Pohľady"
        '
        'MriežkaToolStripMenuItem
        '
        Me.MriežkaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinovaťToolStripMenuItem})
        Me.MriežkaToolStripMenuItem.Name = "MriežkaToolStripMenuItem"
        Me.MriežkaToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.MriežkaToolStripMenuItem.Text = "Mriežka"
        '
        'DefinovaťToolStripMenuItem
        '
        Me.DefinovaťToolStripMenuItem.Name = "DefinovaťToolStripMenuItem"
        Me.DefinovaťToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DefinovaťToolStripMenuItem.Text = "Definovať"
        '
        'BodyToolStripMenuItem1
        '
        Me.BodyToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VložiťToolStripMenuItem, Me.PorovnajToolStripMenuItem})
        Me.BodyToolStripMenuItem1.Name = "BodyToolStripMenuItem1"
        Me.BodyToolStripMenuItem1.Size = New System.Drawing.Size(47, 20)
        Me.BodyToolStripMenuItem1.Text = "Body"
        '
        'VložiťToolStripMenuItem
        '
        Me.VložiťToolStripMenuItem.Name = "VložiťToolStripMenuItem"
        Me.VložiťToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.VložiťToolStripMenuItem.Text = "Vložiť"
        '
        'PorovnajToolStripMenuItem
        '
        Me.PorovnajToolStripMenuItem.Name = "PorovnajToolStripMenuItem"
        Me.PorovnajToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.PorovnajToolStripMenuItem.Text = "Porovnaj"
        '
        'ÚsečkyToolStripMenuItem1
        '
        Me.ÚsečkyToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StrihaťToolStripMenuItem, Me.ZDvochBodovToolStripMenuItem, Me.RozdeliťToolStripMenuItem, Me.OdsadiťToolStripMenuItem, Me.RádiusMedziÚsečkamiToolStripMenuItem, Me.InterpoláciaUseckaToolStripMenuItem, Me.PredlzPriamkuOdBoduToolStripMenuItem})
        Me.ÚsečkyToolStripMenuItem1.Name = "ÚsečkyToolStripMenuItem1"
        Me.ÚsečkyToolStripMenuItem1.Size = New System.Drawing.Size(61, 20)
        Me.ÚsečkyToolStripMenuItem1.Text = "Úsečky"
        '
        'StrihaťToolStripMenuItem
        '
        Me.StrihaťToolStripMenuItem.Name = "StrihaťToolStripMenuItem"
        Me.StrihaťToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.StrihaťToolStripMenuItem.Text = "Strihať"
        '
        'ZDvochBodovToolStripMenuItem
        '
        Me.ZDvochBodovToolStripMenuItem.Name = "ZDvochBodovToolStripMenuItem"
        Me.ZDvochBodovToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ZDvochBodovToolStripMenuItem.Text = "Z dvoch bodov"
        '
        'RozdeliťToolStripMenuItem
        '
        Me.RozdeliťToolStripMenuItem.Name = "RozdeliťToolStripMenuItem"
        Me.RozdeliťToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.RozdeliťToolStripMenuItem.Text = "Rozdeliť"
        '
        'OdsadiťToolStripMenuItem
        '
        Me.OdsadiťToolStripMenuItem.Name = "OdsadiťToolStripMenuItem"
        Me.OdsadiťToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.OdsadiťToolStripMenuItem.Text = "Odsadiť"
        '
        'RádiusMedziÚsečkamiToolStripMenuItem
        '
        Me.RádiusMedziÚsečkamiToolStripMenuItem.Name = "RádiusMedziÚsečkamiToolStripMenuItem"
        Me.RádiusMedziÚsečkamiToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.RádiusMedziÚsečkamiToolStripMenuItem.Text = "Rádius medzi úsečkami"
        '
        'InterpoláciaUseckaToolStripMenuItem
        '
        Me.InterpoláciaUseckaToolStripMenuItem.Name = "InterpoláciaUseckaToolStripMenuItem"
        Me.InterpoláciaUseckaToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.InterpoláciaUseckaToolStripMenuItem.Text = "Interpolácia usecka"
        '
        'PredlzPriamkuOdBoduToolStripMenuItem
        '
        Me.PredlzPriamkuOdBoduToolStripMenuItem.Name = "PredlzPriamkuOdBoduToolStripMenuItem"
        Me.PredlzPriamkuOdBoduToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.PredlzPriamkuOdBoduToolStripMenuItem.Text = "Predlž priamku od bodu"
        '
        'OblúkyToolStripMenuItem1
        '
        Me.OblúkyToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VložiťToolStripMenuItem1, Me.RozdeliťToolStripMenuItem1, Me.VlastnostiInterpolacieCNCToolStripMenuItem, Me.InterpolaciaOblukuPre0360CNCToolStripMenuItem, Me.OblúkÚsečkouToolStripMenuItem, Me.OblúkStartovacimBodomAStredomToolStripMenuItem, Me.PredlžiťKružnicuOdBoduToolStripMenuItem, Me.KružnicaTromaBodmiNaOblukuToolStripMenuItem, Me.OblukDoBoduToolStripMenuItem})
        Me.OblúkyToolStripMenuItem1.Name = "OblúkyToolStripMenuItem1"
        Me.OblúkyToolStripMenuItem1.Size = New System.Drawing.Size(61, 20)
        Me.OblúkyToolStripMenuItem1.Text = "Oblúky"
        '
        'VložiťToolStripMenuItem1
        '
        Me.VložiťToolStripMenuItem1.Name = "VložiťToolStripMenuItem1"
        Me.VložiťToolStripMenuItem1.Size = New System.Drawing.Size(326, 22)
        Me.VložiťToolStripMenuItem1.Text = "Vložiť do bodu"
        '
        'RozdeliťToolStripMenuItem1
        '
        Me.RozdeliťToolStripMenuItem1.Name = "RozdeliťToolStripMenuItem1"
        Me.RozdeliťToolStripMenuItem1.Size = New System.Drawing.Size(326, 22)
        Me.RozdeliťToolStripMenuItem1.Text = "Rozdeliť"
        '
        'VlastnostiInterpolacieCNCToolStripMenuItem
        '
        Me.VlastnostiInterpolacieCNCToolStripMenuItem.Name = "VlastnostiInterpolacieCNCToolStripMenuItem"
        Me.VlastnostiInterpolacieCNCToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.VlastnostiInterpolacieCNCToolStripMenuItem.Text = "Interpolacia menej ako 360st"
        '
        'InterpolaciaOblukuPre0360CNCToolStripMenuItem
        '
        Me.InterpolaciaOblukuPre0360CNCToolStripMenuItem.Name = "InterpolaciaOblukuPre0360CNCToolStripMenuItem"
        Me.InterpolaciaOblukuPre0360CNCToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.InterpolaciaOblukuPre0360CNCToolStripMenuItem.Text = "Interpolacia 360st"
        '
        'OblúkÚsečkouToolStripMenuItem
        '
        Me.OblúkÚsečkouToolStripMenuItem.Name = "OblúkÚsečkouToolStripMenuItem"
        Me.OblúkÚsečkouToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.OblúkÚsečkouToolStripMenuItem.Text = "Oblúk vektorom"
        '
        'OblúkStartovacimBodomAStredomToolStripMenuItem
        '
        Me.OblúkStartovacimBodomAStredomToolStripMenuItem.Name = "OblúkStartovacimBodomAStredomToolStripMenuItem"
        Me.OblúkStartovacimBodomAStredomToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.OblúkStartovacimBodomAStredomToolStripMenuItem.Text = "Kružnica start B center B dlzka/uhol"
        '
        'PredlžiťKružnicuOdBoduToolStripMenuItem
        '
        Me.PredlžiťKružnicuOdBoduToolStripMenuItem.Name = "PredlžiťKružnicuOdBoduToolStripMenuItem"
        Me.PredlžiťKružnicuOdBoduToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.PredlžiťKružnicuOdBoduToolStripMenuItem.Text = "Predlžiť oblúk od bodu"
        '
        'KružnicaTromaBodmiNaOblukuToolStripMenuItem
        '
        Me.KružnicaTromaBodmiNaOblukuToolStripMenuItem.Name = "KružnicaTromaBodmiNaOblukuToolStripMenuItem"
        Me.KružnicaTromaBodmiNaOblukuToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.KružnicaTromaBodmiNaOblukuToolStripMenuItem.Text = "Kružnica troma bodmi na obluku"
        '
        'OblukDoBoduToolStripMenuItem
        '
        Me.OblukDoBoduToolStripMenuItem.Name = "OblukDoBoduToolStripMenuItem"
        Me.OblukDoBoduToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.OblukDoBoduToolStripMenuItem.Text = "Obluk do bodu"
        '
        'KótaToolStripMenuItem
        '
        Me.KótaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PriamkováToolStripMenuItem, Me.OblúkováKruznicaToolStripMenuItem, Me.PolomerováToolStripMenuItem, Me.PriemerovaToolStripMenuItem, Me.DvePriamkyUholToolStripMenuItem, Me.PriamkaToolStripMenuItem, Me.ParametreKótToolStripMenuItem, Me.DveSústredneKružniceToolStripMenuItem, Me.PriamkovaKota2ToolStripMenuItem})
        Me.KótaToolStripMenuItem.Name = "KótaToolStripMenuItem"
        Me.KótaToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.KótaToolStripMenuItem.Text = "Kóta"
        '
        'PriamkováToolStripMenuItem
        '
        Me.PriamkováToolStripMenuItem.Name = "PriamkováToolStripMenuItem"
        Me.PriamkováToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.PriamkováToolStripMenuItem.Text = "Priamková dva body"
        '
        'OblúkováKruznicaToolStripMenuItem
        '
        Me.OblúkováKruznicaToolStripMenuItem.Name = "OblúkováKruznicaToolStripMenuItem"
        Me.OblúkováKruznicaToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.OblúkováKruznicaToolStripMenuItem.Text = "Oblúková uhlová"
        '
        'PolomerováToolStripMenuItem
        '
        Me.PolomerováToolStripMenuItem.Name = "PolomerováToolStripMenuItem"
        Me.PolomerováToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.PolomerováToolStripMenuItem.Text = "Polomerová"
        '
        'PriemerovaToolStripMenuItem
        '
        Me.PriemerovaToolStripMenuItem.Name = "PriemerovaToolStripMenuItem"
        Me.PriemerovaToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.PriemerovaToolStripMenuItem.Text = "Priemerova"
        '
        'DvePriamkyUholToolStripMenuItem
        '
        Me.DvePriamkyUholToolStripMenuItem.Name = "DvePriamkyUholToolStripMenuItem"
        Me.DvePriamkyUholToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.DvePriamkyUholToolStripMenuItem.Text = "Dve priamky uhol"
        '
        'PriamkaToolStripMenuItem
        '
        Me.PriamkaToolStripMenuItem.Name = "PriamkaToolStripMenuItem"
        Me.PriamkaToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.PriamkaToolStripMenuItem.Text = "Priamka"
        '
        'ParametreKótToolStripMenuItem
        '
        Me.ParametreKótToolStripMenuItem.Name = "ParametreKótToolStripMenuItem"
        Me.ParametreKótToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.ParametreKótToolStripMenuItem.Text = "Parametre kót"
        '
        'DveSústredneKružniceToolStripMenuItem
        '
        Me.DveSústredneKružniceToolStripMenuItem.Name = "DveSústredneKružniceToolStripMenuItem"
        Me.DveSústredneKružniceToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.DveSústredneKružniceToolStripMenuItem.Text = "Dve sústredne kružnice"
        '
        'PriamkovaKota2ToolStripMenuItem
        '
        Me.PriamkovaKota2ToolStripMenuItem.Name = "PriamkovaKota2ToolStripMenuItem"
        Me.PriamkovaKota2ToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.PriamkovaKota2ToolStripMenuItem.Text = "Priamkova kota 2"
        '
        'ProfilToolStripMenuItem
        '
        Me.ProfilToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OperacieSProfilomToolStripMenuItem, Me.DeteovaťToolStripMenuItem, Me.BodNaProfileToolStripMenuItem, Me.EkvidistantaToolStripMenuItem})
        Me.ProfilToolStripMenuItem.Name = "ProfilToolStripMenuItem"
        Me.ProfilToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.ProfilToolStripMenuItem.Text = "Profil"
        '
        'OperacieSProfilomToolStripMenuItem
        '
        Me.OperacieSProfilomToolStripMenuItem.Name = "OperacieSProfilomToolStripMenuItem"
        Me.OperacieSProfilomToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.OperacieSProfilomToolStripMenuItem.Text = "Operacie s profilom"
        '
        'DeteovaťToolStripMenuItem
        '
        Me.DeteovaťToolStripMenuItem.Name = "DeteovaťToolStripMenuItem"
        Me.DeteovaťToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DeteovaťToolStripMenuItem.Text = "Deteovať"
        '
        'BodNaProfileToolStripMenuItem
        '
        Me.BodNaProfileToolStripMenuItem.Name = "BodNaProfileToolStripMenuItem"
        Me.BodNaProfileToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.BodNaProfileToolStripMenuItem.Text = "Bod na profile"
        '
        'EkvidistantaToolStripMenuItem
        '
        Me.EkvidistantaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PriamkaPriamkaToolStripMenuItem, Me.PriamkaKruhToolStripMenuItem, Me.KruhPriamkaToolStripMenuItem, Me.KruhKruhToolStripMenuItem})
        Me.EkvidistantaToolStripMenuItem.Name = "EkvidistantaToolStripMenuItem"
        Me.EkvidistantaToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.EkvidistantaToolStripMenuItem.Text = "Ekvidistanta"
        '
        'PriamkaPriamkaToolStripMenuItem
        '
        Me.PriamkaPriamkaToolStripMenuItem.Name = "PriamkaPriamkaToolStripMenuItem"
        Me.PriamkaPriamkaToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PriamkaPriamkaToolStripMenuItem.Text = "Priamka priamka"
        '
        'PriamkaKruhToolStripMenuItem
        '
        Me.PriamkaKruhToolStripMenuItem.Name = "PriamkaKruhToolStripMenuItem"
        Me.PriamkaKruhToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PriamkaKruhToolStripMenuItem.Text = "Priamka kruh"
        '
        'KruhPriamkaToolStripMenuItem
        '
        Me.KruhPriamkaToolStripMenuItem.Name = "KruhPriamkaToolStripMenuItem"
        Me.KruhPriamkaToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.KruhPriamkaToolStripMenuItem.Text = "Kruh priamka"
        '
        'KruhKruhToolStripMenuItem
        '
        Me.KruhKruhToolStripMenuItem.Name = "KruhKruhToolStripMenuItem"
        Me.KruhKruhToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.KruhKruhToolStripMenuItem.Text = "Kruh kruh"
        '
        'KalkulacieToolStripMenuItem
        '
        Me.KalkulacieToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NábehovéParametreZNormályToolStripMenuItem, Me.TransformáciaPodľaPočiatkuToolStripMenuItem, Me.IdentifikátoryToolStripMenuItem, Me.VýškyHlbkyToolStripMenuItem, Me.KvadratúraObdlžnikovToolStripMenuItem})
        Me.KalkulacieToolStripMenuItem.Name = "KalkulacieToolStripMenuItem"
        Me.KalkulacieToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.KalkulacieToolStripMenuItem.Text = "Kalkulácie"
        '
        'NábehovéParametreZNormályToolStripMenuItem
        '
        Me.NábehovéParametreZNormályToolStripMenuItem.Name = "NábehovéParametreZNormályToolStripMenuItem"
        Me.NábehovéParametreZNormályToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.NábehovéParametreZNormályToolStripMenuItem.Text = "Nábehové parametre z normály"
        '
        'TransformáciaPodľaPočiatkuToolStripMenuItem
        '
        Me.TransformáciaPodľaPočiatkuToolStripMenuItem.Name = "TransformáciaPodľaPočiatkuToolStripMenuItem"
        Me.TransformáciaPodľaPočiatkuToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.TransformáciaPodľaPočiatkuToolStripMenuItem.Text = "Transformácia podľa počiatku"
        '
        'IdentifikátoryToolStripMenuItem
        '
        Me.IdentifikátoryToolStripMenuItem.Name = "IdentifikátoryToolStripMenuItem"
        Me.IdentifikátoryToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.IdentifikátoryToolStripMenuItem.Text = "Identifikátory ID"
        '
        'VýškyHlbkyToolStripMenuItem
        '
        Me.VýškyHlbkyToolStripMenuItem.Name = "VýškyHlbkyToolStripMenuItem"
        Me.VýškyHlbkyToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.VýškyHlbkyToolStripMenuItem.Text = "Výšky hlbky"
        '
        'KvadratúraObdlžnikovToolStripMenuItem
        '
        Me.KvadratúraObdlžnikovToolStripMenuItem.Name = "KvadratúraObdlžnikovToolStripMenuItem"
        Me.KvadratúraObdlžnikovToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.KvadratúraObdlžnikovToolStripMenuItem.Text = "Kvadratúra obdlžnikov"
        '
        'FrézovanieToolStripMenuItem
        '
        Me.FrézovanieToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NulovýBodToolStripMenuItem, Me.NovýPosupToolStripMenuItem, Me.PolotovarToolStripMenuItem, Me.ZoznamPolotovarovToolStripMenuItem})
        Me.FrézovanieToolStripMenuItem.Name = "FrézovanieToolStripMenuItem"
        Me.FrézovanieToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.FrézovanieToolStripMenuItem.Text = "Operácie"
        '
        'NulovýBodToolStripMenuItem
        '
        Me.NulovýBodToolStripMenuItem.Name = "NulovýBodToolStripMenuItem"
        Me.NulovýBodToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.NulovýBodToolStripMenuItem.Text = "Nový nulový bod"
        '
        'NovýPosupToolStripMenuItem
        '
        Me.NovýPosupToolStripMenuItem.Name = "NovýPosupToolStripMenuItem"
        Me.NovýPosupToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.NovýPosupToolStripMenuItem.Text = "Nový posup"
        '
        'PolotovarToolStripMenuItem
        '
        Me.PolotovarToolStripMenuItem.Name = "PolotovarToolStripMenuItem"
        Me.PolotovarToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.PolotovarToolStripMenuItem.Text = "Nový polotovar"
        '
        'ZoznamPolotovarovToolStripMenuItem
        '
        Me.ZoznamPolotovarovToolStripMenuItem.Name = "ZoznamPolotovarovToolStripMenuItem"
        Me.ZoznamPolotovarovToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ZoznamPolotovarovToolStripMenuItem.Text = "Upraviť polotovar"
        '
        'NastavenieToolStripMenuItem1
        '
        Me.NastavenieToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PostprocesorToolStripMenuItem, Me.ProstredieToolStripMenuItem})
        Me.NastavenieToolStripMenuItem1.Name = "NastavenieToolStripMenuItem1"
        Me.NastavenieToolStripMenuItem1.Size = New System.Drawing.Size(89, 20)
        Me.NastavenieToolStripMenuItem1.Text = "Nastavenie"
        '
        'PostprocesorToolStripMenuItem
        '
        Me.PostprocesorToolStripMenuItem.Name = "PostprocesorToolStripMenuItem"
        Me.PostprocesorToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.PostprocesorToolStripMenuItem.Text = "Postprocesor"
        '
        'ProstredieToolStripMenuItem
        '
        Me.ProstredieToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PozadieToolStripMenuItem})
        Me.ProstredieToolStripMenuItem.Name = "ProstredieToolStripMenuItem"
        Me.ProstredieToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ProstredieToolStripMenuItem.Text = "Prostredie"
        '
        'PozadieToolStripMenuItem
        '
        Me.PozadieToolStripMenuItem.Name = "PozadieToolStripMenuItem"
        Me.PozadieToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.PozadieToolStripMenuItem.Text = "Pozadie"
        '
        'PomocToolStripMenuItem
        '
        Me.PomocToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NastavenieToolStripMenuItem, Me.OProgrameToolStripMenuItem})
        Me.PomocToolStripMenuItem.Name = "PomocToolStripMenuItem"
        Me.PomocToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.PomocToolStripMenuItem.Text = "Pomoc"
        '
        'NastavenieToolStripMenuItem
        '
        Me.NastavenieToolStripMenuItem.Name = "NastavenieToolStripMenuItem"
        Me.NastavenieToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.NastavenieToolStripMenuItem.Text = "Nastavenie"
        '
        'OProgrameToolStripMenuItem
        '
        Me.OProgrameToolStripMenuItem.Name = "OProgrameToolStripMenuItem"
        Me.OProgrameToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.OProgrameToolStripMenuItem.Text = "O programe"
        '
        'DráhaToolStripMenuItem
        '
        Me.DráhaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VKruzniciToolStripMenuItem, Me.RiadkyMedziÚsečkamiToolStripMenuItem, Me.DvaRiadkyNapojenieToolStripMenuItem, Me.ŠpirálaToolStripMenuItem, Me.ŠpirálovéZarezanieZToolStripMenuItem, Me.ZarezaťPoŠpiraleARozísťToolStripMenuItem, Me.ObjektWaveToolStripMenuItem})
        Me.DráhaToolStripMenuItem.Name = "DráhaToolStripMenuItem"
        Me.DráhaToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.DráhaToolStripMenuItem.Text = "Dráha"
        '
        'VKruzniciToolStripMenuItem
        '
        Me.VKruzniciToolStripMenuItem.Name = "VKruzniciToolStripMenuItem"
        Me.VKruzniciToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.VKruzniciToolStripMenuItem.Text = "Riadky z profilu"
        '
        'RiadkyMedziÚsečkamiToolStripMenuItem
        '
        Me.RiadkyMedziÚsečkamiToolStripMenuItem.Name = "RiadkyMedziÚsečkamiToolStripMenuItem"
        Me.RiadkyMedziÚsečkamiToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.RiadkyMedziÚsečkamiToolStripMenuItem.Text = "Riadky medzi úsečkami"
        '
        'DvaRiadkyNapojenieToolStripMenuItem
        '
        Me.DvaRiadkyNapojenieToolStripMenuItem.Name = "DvaRiadkyNapojenieToolStripMenuItem"
        Me.DvaRiadkyNapojenieToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.DvaRiadkyNapojenieToolStripMenuItem.Text = "Dva riadky napojenie"
        '
        'ŠpirálaToolStripMenuItem
        '
        Me.ŠpirálaToolStripMenuItem.Name = "ŠpirálaToolStripMenuItem"
        Me.ŠpirálaToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ŠpirálaToolStripMenuItem.Text = "Špirála"
        '
        'ŠpirálovéZarezanieZToolStripMenuItem
        '
        Me.ŠpirálovéZarezanieZToolStripMenuItem.Name = "ŠpirálovéZarezanieZToolStripMenuItem"
        Me.ŠpirálovéZarezanieZToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ŠpirálovéZarezanieZToolStripMenuItem.Text = "Špirálové zarezanie Z"
        '
        'ZarezaťPoŠpiraleARozísťToolStripMenuItem
        '
        Me.ZarezaťPoŠpiraleARozísťToolStripMenuItem.Name = "ZarezaťPoŠpiraleARozísťToolStripMenuItem"
        Me.ZarezaťPoŠpiraleARozísťToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ZarezaťPoŠpiraleARozísťToolStripMenuItem.Text = "Zarezať po špirale a rozísť"
        '
        'ObjektWaveToolStripMenuItem
        '
        Me.ObjektWaveToolStripMenuItem.Name = "ObjektWaveToolStripMenuItem"
        Me.ObjektWaveToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ObjektWaveToolStripMenuItem.Text = "Objekt Wave"
        '
        'Panel_FARBA_POZADIA
        '
        Me.Panel_FARBA_POZADIA.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_FARBA_POZADIA.Location = New System.Drawing.Point(171, 19)
        Me.Panel_FARBA_POZADIA.Name = "Panel_FARBA_POZADIA"
        Me.Panel_FARBA_POZADIA.Size = New System.Drawing.Size(32, 32)
        Me.Panel_FARBA_POZADIA.TabIndex = 19
        '
        'Panel_KOTA
        '
        Me.Panel_KOTA.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_KOTA.Enabled = False
        Me.Panel_KOTA.Location = New System.Drawing.Point(169, 95)
        Me.Panel_KOTA.Name = "Panel_KOTA"
        Me.Panel_KOTA.Size = New System.Drawing.Size(32, 32)
        Me.Panel_KOTA.TabIndex = 25
        Me.Panel_KOTA.Visible = False
        '
        'Panel_insert_point
        '
        Me.Panel_insert_point.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_insert_point.Location = New System.Drawing.Point(18, 57)
        Me.Panel_insert_point.Name = "Panel_insert_point"
        Me.Panel_insert_point.Size = New System.Drawing.Size(32, 32)
        Me.Panel_insert_point.TabIndex = 24
        '
        'Panel_cursor_select
        '
        Me.Panel_cursor_select.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_cursor_select.Location = New System.Drawing.Point(131, 19)
        Me.Panel_cursor_select.Name = "Panel_cursor_select"
        Me.Panel_cursor_select.Size = New System.Drawing.Size(32, 32)
        Me.Panel_cursor_select.TabIndex = 23
        '
        'Panel_kreslenie_kruznice
        '
        Me.Panel_kreslenie_kruznice.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_kreslenie_kruznice.Location = New System.Drawing.Point(18, 95)
        Me.Panel_kreslenie_kruznice.Name = "Panel_kreslenie_kruznice"
        Me.Panel_kreslenie_kruznice.Size = New System.Drawing.Size(32, 32)
        Me.Panel_kreslenie_kruznice.TabIndex = 22
        '
        'Panel_line_definition
        '
        Me.Panel_line_definition.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_line_definition.Location = New System.Drawing.Point(18, 19)
        Me.Panel_line_definition.Name = "Panel_line_definition"
        Me.Panel_line_definition.Size = New System.Drawing.Size(32, 32)
        Me.Panel_line_definition.TabIndex = 21
        '
        'Panel_kreslenie_useka
        '
        Me.Panel_kreslenie_useka.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_kreslenie_useka.Location = New System.Drawing.Point(56, 57)
        Me.Panel_kreslenie_useka.Name = "Panel_kreslenie_useka"
        Me.Panel_kreslenie_useka.Size = New System.Drawing.Size(32, 32)
        Me.Panel_kreslenie_useka.TabIndex = 20
        '
        'Panel_CUTTING
        '
        Me.Panel_CUTTING.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_CUTTING.Location = New System.Drawing.Point(131, 95)
        Me.Panel_CUTTING.Name = "Panel_CUTTING"
        Me.Panel_CUTTING.Size = New System.Drawing.Size(32, 32)
        Me.Panel_CUTTING.TabIndex = 38
        '
        'Panel_RADIUS_TWO_LINES
        '
        Me.Panel_RADIUS_TWO_LINES.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_RADIUS_TWO_LINES.Location = New System.Drawing.Point(17, 57)
        Me.Panel_RADIUS_TWO_LINES.Name = "Panel_RADIUS_TWO_LINES"
        Me.Panel_RADIUS_TWO_LINES.Size = New System.Drawing.Size(32, 32)
        Me.Panel_RADIUS_TWO_LINES.TabIndex = 46
        '
        'Panel_MIRROR
        '
        Me.Panel_MIRROR.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_MIRROR.Location = New System.Drawing.Point(93, 57)
        Me.Panel_MIRROR.Name = "Panel_MIRROR"
        Me.Panel_MIRROR.Size = New System.Drawing.Size(32, 32)
        Me.Panel_MIRROR.TabIndex = 48
        '
        'Panel_LINEAR_ARRAY
        '
        Me.Panel_LINEAR_ARRAY.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_LINEAR_ARRAY.Location = New System.Drawing.Point(169, 19)
        Me.Panel_LINEAR_ARRAY.Name = "Panel_LINEAR_ARRAY"
        Me.Panel_LINEAR_ARRAY.Size = New System.Drawing.Size(32, 32)
        Me.Panel_LINEAR_ARRAY.TabIndex = 49
        '
        'Panel_KRUHOVE_POLE
        '
        Me.Panel_KRUHOVE_POLE.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_KRUHOVE_POLE.Location = New System.Drawing.Point(207, 19)
        Me.Panel_KRUHOVE_POLE.Name = "Panel_KRUHOVE_POLE"
        Me.Panel_KRUHOVE_POLE.Size = New System.Drawing.Size(32, 32)
        Me.Panel_KRUHOVE_POLE.TabIndex = 50
        '
        'Panel_FORWARD
        '
        Me.Panel_FORWARD.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_FORWARD.Location = New System.Drawing.Point(55, 19)
        Me.Panel_FORWARD.Name = "Panel_FORWARD"
        Me.Panel_FORWARD.Size = New System.Drawing.Size(32, 32)
        Me.Panel_FORWARD.TabIndex = 65
        '
        'Panel_BACKWARD
        '
        Me.Panel_BACKWARD.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_BACKWARD.Location = New System.Drawing.Point(17, 19)
        Me.Panel_BACKWARD.Name = "Panel_BACKWARD"
        Me.Panel_BACKWARD.Size = New System.Drawing.Size(32, 32)
        Me.Panel_BACKWARD.TabIndex = 66
        '
        'Panel_zkosit_hrany
        '
        Me.Panel_zkosit_hrany.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_zkosit_hrany.Location = New System.Drawing.Point(55, 57)
        Me.Panel_zkosit_hrany.Name = "Panel_zkosit_hrany"
        Me.Panel_zkosit_hrany.Size = New System.Drawing.Size(32, 32)
        Me.Panel_zkosit_hrany.TabIndex = 70
        '
        'Panel_DRAW_TEXT
        '
        Me.Panel_DRAW_TEXT.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_DRAW_TEXT.Location = New System.Drawing.Point(93, 95)
        Me.Panel_DRAW_TEXT.Name = "Panel_DRAW_TEXT"
        Me.Panel_DRAW_TEXT.Size = New System.Drawing.Size(32, 32)
        Me.Panel_DRAW_TEXT.TabIndex = 71
        '
        'Panel_MAGNET
        '
        Me.Panel_MAGNET.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_MAGNET.Location = New System.Drawing.Point(133, 19)
        Me.Panel_MAGNET.Name = "Panel_MAGNET"
        Me.Panel_MAGNET.Size = New System.Drawing.Size(32, 32)
        Me.Panel_MAGNET.TabIndex = 51
        '
        'Panel_ZAOBLIT_PRIAMKA_KRUH
        '
        Me.Panel_ZAOBLIT_PRIAMKA_KRUH.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_ZAOBLIT_PRIAMKA_KRUH.Location = New System.Drawing.Point(17, 95)
        Me.Panel_ZAOBLIT_PRIAMKA_KRUH.Name = "Panel_ZAOBLIT_PRIAMKA_KRUH"
        Me.Panel_ZAOBLIT_PRIAMKA_KRUH.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ZAOBLIT_PRIAMKA_KRUH.TabIndex = 72
        '
        'Panel_KOLMICA_PRIAMKA
        '
        Me.Panel_KOLMICA_PRIAMKA.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_KOLMICA_PRIAMKA.Location = New System.Drawing.Point(131, 57)
        Me.Panel_KOLMICA_PRIAMKA.Name = "Panel_KOLMICA_PRIAMKA"
        Me.Panel_KOLMICA_PRIAMKA.Size = New System.Drawing.Size(32, 32)
        Me.Panel_KOLMICA_PRIAMKA.TabIndex = 73
        '
        'Panel_ZATVOR_PROGRAM
        '
        Me.Panel_ZATVOR_PROGRAM.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_ZATVOR_PROGRAM.Location = New System.Drawing.Point(1372, 46)
        Me.Panel_ZATVOR_PROGRAM.Name = "Panel_ZATVOR_PROGRAM"
        Me.Panel_ZATVOR_PROGRAM.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ZATVOR_PROGRAM.TabIndex = 78
        '
        'Stavovy_riadok
        '
        Me.Stavovy_riadok.AutoSize = True
        Me.Stavovy_riadok.BackColor = System.Drawing.Color.Black
        Me.Stavovy_riadok.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Stavovy_riadok.ForeColor = System.Drawing.Color.Lime
        Me.Stavovy_riadok.Location = New System.Drawing.Point(187, 570)
        Me.Stavovy_riadok.Name = "Stavovy_riadok"
        Me.Stavovy_riadok.Size = New System.Drawing.Size(120, 16)
        Me.Stavovy_riadok.TabIndex = 79
        Me.Stavovy_riadok.Text = "Stavovy_riadok"
        '
        'Panel_MINIMALIZUJ_PROGRAM
        '
        Me.Panel_MINIMALIZUJ_PROGRAM.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_MINIMALIZUJ_PROGRAM.Location = New System.Drawing.Point(1334, 46)
        Me.Panel_MINIMALIZUJ_PROGRAM.Name = "Panel_MINIMALIZUJ_PROGRAM"
        Me.Panel_MINIMALIZUJ_PROGRAM.Size = New System.Drawing.Size(32, 32)
        Me.Panel_MINIMALIZUJ_PROGRAM.TabIndex = 80
        '
        'PANEL_WINDOWED_PROGRAM
        '
        Me.PANEL_WINDOWED_PROGRAM.BackColor = System.Drawing.SystemColors.Control
        Me.PANEL_WINDOWED_PROGRAM.Location = New System.Drawing.Point(1296, 46)
        Me.PANEL_WINDOWED_PROGRAM.Name = "PANEL_WINDOWED_PROGRAM"
        Me.PANEL_WINDOWED_PROGRAM.Size = New System.Drawing.Size(32, 32)
        Me.PANEL_WINDOWED_PROGRAM.TabIndex = 79
        '
        'Panel_zaobli_kruh_kruh
        '
        Me.Panel_zaobli_kruh_kruh.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_zaobli_kruh_kruh.Location = New System.Drawing.Point(55, 95)
        Me.Panel_zaobli_kruh_kruh.Name = "Panel_zaobli_kruh_kruh"
        Me.Panel_zaobli_kruh_kruh.Size = New System.Drawing.Size(32, 32)
        Me.Panel_zaobli_kruh_kruh.TabIndex = 82
        '
        'Panel_EKVIDISTANTA
        '
        Me.Panel_EKVIDISTANTA.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_EKVIDISTANTA.Location = New System.Drawing.Point(169, 57)
        Me.Panel_EKVIDISTANTA.Name = "Panel_EKVIDISTANTA"
        Me.Panel_EKVIDISTANTA.Size = New System.Drawing.Size(32, 32)
        Me.Panel_EKVIDISTANTA.TabIndex = 84
        '
        'Panel_EDITOR
        '
        Me.Panel_EDITOR.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_EDITOR.Location = New System.Drawing.Point(15, 95)
        Me.Panel_EDITOR.Name = "Panel_EDITOR"
        Me.Panel_EDITOR.Size = New System.Drawing.Size(32, 32)
        Me.Panel_EDITOR.TabIndex = 88
        '
        'Panel_PROFIL
        '
        Me.Panel_PROFIL.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_PROFIL.Location = New System.Drawing.Point(53, 57)
        Me.Panel_PROFIL.Name = "Panel_PROFIL"
        Me.Panel_PROFIL.Size = New System.Drawing.Size(32, 32)
        Me.Panel_PROFIL.TabIndex = 89
        '
        'Panel_NUL_BOD
        '
        Me.Panel_NUL_BOD.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_NUL_BOD.Location = New System.Drawing.Point(15, 19)
        Me.Panel_NUL_BOD.Name = "Panel_NUL_BOD"
        Me.Panel_NUL_BOD.Size = New System.Drawing.Size(32, 32)
        Me.Panel_NUL_BOD.TabIndex = 90
        '
        'Panel_POSTUP
        '
        Me.Panel_POSTUP.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_POSTUP.Location = New System.Drawing.Point(15, 57)
        Me.Panel_POSTUP.Name = "Panel_POSTUP"
        Me.Panel_POSTUP.Size = New System.Drawing.Size(32, 32)
        Me.Panel_POSTUP.TabIndex = 91
        '
        'Panel_GRID_SETTING
        '
        Me.Panel_GRID_SETTING.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_GRID_SETTING.Location = New System.Drawing.Point(57, 19)
        Me.Panel_GRID_SETTING.Name = "Panel_GRID_SETTING"
        Me.Panel_GRID_SETTING.Size = New System.Drawing.Size(32, 32)
        Me.Panel_GRID_SETTING.TabIndex = 92
        '
        'Panel_GRID_LOOKING
        '
        Me.Panel_GRID_LOOKING.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_GRID_LOOKING.Location = New System.Drawing.Point(95, 19)
        Me.Panel_GRID_LOOKING.Name = "Panel_GRID_LOOKING"
        Me.Panel_GRID_LOOKING.Size = New System.Drawing.Size(32, 32)
        Me.Panel_GRID_LOOKING.TabIndex = 93
        '
        'Panel_ANTIALIAS
        '
        Me.Panel_ANTIALIAS.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_ANTIALIAS.Location = New System.Drawing.Point(19, 19)
        Me.Panel_ANTIALIAS.Name = "Panel_ANTIALIAS"
        Me.Panel_ANTIALIAS.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ANTIALIAS.TabIndex = 93
        '
        'Panel_ZOOM_ZERO
        '
        Me.Panel_ZOOM_ZERO.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_ZOOM_ZERO.Location = New System.Drawing.Point(19, 95)
        Me.Panel_ZOOM_ZERO.Name = "Panel_ZOOM_ZERO"
        Me.Panel_ZOOM_ZERO.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ZOOM_ZERO.TabIndex = 20
        '
        'Panel_ZOOM_MINUS
        '
        Me.Panel_ZOOM_MINUS.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_ZOOM_MINUS.Location = New System.Drawing.Point(57, 95)
        Me.Panel_ZOOM_MINUS.Name = "Panel_ZOOM_MINUS"
        Me.Panel_ZOOM_MINUS.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ZOOM_MINUS.TabIndex = 21
        '
        'Panel_ZOOM_PLUS
        '
        Me.Panel_ZOOM_PLUS.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_ZOOM_PLUS.Location = New System.Drawing.Point(171, 57)
        Me.Panel_ZOOM_PLUS.Name = "Panel_ZOOM_PLUS"
        Me.Panel_ZOOM_PLUS.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ZOOM_PLUS.TabIndex = 22
        '
        'Panel_MOVE_LEFT
        '
        Me.Panel_MOVE_LEFT.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_MOVE_LEFT.Location = New System.Drawing.Point(95, 57)
        Me.Panel_MOVE_LEFT.Name = "Panel_MOVE_LEFT"
        Me.Panel_MOVE_LEFT.Size = New System.Drawing.Size(32, 32)
        Me.Panel_MOVE_LEFT.TabIndex = 94
        '
        'Panel_MOVE_RIGHT
        '
        Me.Panel_MOVE_RIGHT.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_MOVE_RIGHT.Location = New System.Drawing.Point(133, 57)
        Me.Panel_MOVE_RIGHT.Name = "Panel_MOVE_RIGHT"
        Me.Panel_MOVE_RIGHT.Size = New System.Drawing.Size(32, 32)
        Me.Panel_MOVE_RIGHT.TabIndex = 95
        '
        'Panel_MOVE_UP
        '
        Me.Panel_MOVE_UP.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_MOVE_UP.Location = New System.Drawing.Point(133, 95)
        Me.Panel_MOVE_UP.Name = "Panel_MOVE_UP"
        Me.Panel_MOVE_UP.Size = New System.Drawing.Size(32, 32)
        Me.Panel_MOVE_UP.TabIndex = 95
        '
        'Panel_MOVE_DOWN
        '
        Me.Panel_MOVE_DOWN.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_MOVE_DOWN.Location = New System.Drawing.Point(95, 95)
        Me.Panel_MOVE_DOWN.Name = "Panel_MOVE_DOWN"
        Me.Panel_MOVE_DOWN.Size = New System.Drawing.Size(32, 32)
        Me.Panel_MOVE_DOWN.TabIndex = 95
        '
        'Panel_ROTATE_LEFT
        '
        Me.Panel_ROTATE_LEFT.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_ROTATE_LEFT.Location = New System.Drawing.Point(171, 95)
        Me.Panel_ROTATE_LEFT.Name = "Panel_ROTATE_LEFT"
        Me.Panel_ROTATE_LEFT.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ROTATE_LEFT.TabIndex = 96
        '
        'Panel_ROTATE_RIGHT
        '
        Me.Panel_ROTATE_RIGHT.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_ROTATE_RIGHT.Location = New System.Drawing.Point(57, 57)
        Me.Panel_ROTATE_RIGHT.Name = "Panel_ROTATE_RIGHT"
        Me.Panel_ROTATE_RIGHT.Size = New System.Drawing.Size(32, 32)
        Me.Panel_ROTATE_RIGHT.TabIndex = 97
        '
        'Panel_NEXT_VIEW
        '
        Me.Panel_NEXT_VIEW.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_NEXT_VIEW.Location = New System.Drawing.Point(19, 57)
        Me.Panel_NEXT_VIEW.Name = "Panel_NEXT_VIEW"
        Me.Panel_NEXT_VIEW.Size = New System.Drawing.Size(32, 32)
        Me.Panel_NEXT_VIEW.TabIndex = 22
        '
        'Panel_PLANE_FIT
        '
        Me.Panel_PLANE_FIT.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_PLANE_FIT.Location = New System.Drawing.Point(209, 19)
        Me.Panel_PLANE_FIT.Name = "Panel_PLANE_FIT"
        Me.Panel_PLANE_FIT.Size = New System.Drawing.Size(32, 32)
        Me.Panel_PLANE_FIT.TabIndex = 22
        '
        'Panel_SAVE_FILE
        '
        Me.Panel_SAVE_FILE.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_SAVE_FILE.Location = New System.Drawing.Point(15, 95)
        Me.Panel_SAVE_FILE.Name = "Panel_SAVE_FILE"
        Me.Panel_SAVE_FILE.Size = New System.Drawing.Size(32, 32)
        Me.Panel_SAVE_FILE.TabIndex = 98
        '
        'Panel_OPEN_FILE
        '
        Me.Panel_OPEN_FILE.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_OPEN_FILE.Location = New System.Drawing.Point(15, 57)
        Me.Panel_OPEN_FILE.Name = "Panel_OPEN_FILE"
        Me.Panel_OPEN_FILE.Size = New System.Drawing.Size(32, 32)
        Me.Panel_OPEN_FILE.TabIndex = 99
        '
        'Casovac_zastavenia_mysi
        '
        Me.Casovac_zastavenia_mysi.Enabled = True
        Me.Casovac_zastavenia_mysi.Interval = 10
        '
        'GroupBox_objekty
        '
        Me.GroupBox_objekty.Controls.Add(Me.Panel_sprite_to_profile)
        Me.GroupBox_objekty.Controls.Add(Me.Panel_save_sprite)
        Me.GroupBox_objekty.Controls.Add(Me.Panel_insert_sprite)
        Me.GroupBox_objekty.Controls.Add(Me.Panel_n_uholnik)
        Me.GroupBox_objekty.Controls.Add(Me.Panel_C_dvoma_bodmi)
        Me.GroupBox_objekty.Controls.Add(Me.Panel_insert_point)
        Me.GroupBox_objekty.Controls.Add(Me.Panel_C_troma_bodmi)
        Me.GroupBox_objekty.Controls.Add(Me.Panel_kreslenie_useka)
        Me.GroupBox_objekty.Controls.Add(Me.Panel_kreslenie_kruznice)
        Me.GroupBox_objekty.Controls.Add(Me.Panel_line_definition)
        Me.GroupBox_objekty.Location = New System.Drawing.Point(376, 27)
        Me.GroupBox_objekty.Name = "GroupBox_objekty"
        Me.GroupBox_objekty.Size = New System.Drawing.Size(176, 135)
        Me.GroupBox_objekty.TabIndex = 100
        Me.GroupBox_objekty.TabStop = False
        Me.GroupBox_objekty.Text = "Objekty:"
        '
        'Panel_sprite_to_profile
        '
        Me.Panel_sprite_to_profile.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_sprite_to_profile.Location = New System.Drawing.Point(132, 95)
        Me.Panel_sprite_to_profile.Name = "Panel_sprite_to_profile"
        Me.Panel_sprite_to_profile.Size = New System.Drawing.Size(32, 32)
        Me.Panel_sprite_to_profile.TabIndex = 24
        '
        'Panel_save_sprite
        '
        Me.Panel_save_sprite.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_save_sprite.Location = New System.Drawing.Point(132, 57)
        Me.Panel_save_sprite.Name = "Panel_save_sprite"
        Me.Panel_save_sprite.Size = New System.Drawing.Size(32, 32)
        Me.Panel_save_sprite.TabIndex = 23
        '
        'Panel_insert_sprite
        '
        Me.Panel_insert_sprite.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_insert_sprite.Location = New System.Drawing.Point(132, 19)
        Me.Panel_insert_sprite.Name = "Panel_insert_sprite"
        Me.Panel_insert_sprite.Size = New System.Drawing.Size(32, 32)
        Me.Panel_insert_sprite.TabIndex = 22
        '
        'Panel_n_uholnik
        '
        Me.Panel_n_uholnik.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_n_uholnik.Location = New System.Drawing.Point(94, 57)
        Me.Panel_n_uholnik.Name = "Panel_n_uholnik"
        Me.Panel_n_uholnik.Size = New System.Drawing.Size(32, 32)
        Me.Panel_n_uholnik.TabIndex = 21
        '
        'Panel_C_dvoma_bodmi
        '
        Me.Panel_C_dvoma_bodmi.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_C_dvoma_bodmi.Location = New System.Drawing.Point(94, 95)
        Me.Panel_C_dvoma_bodmi.Name = "Panel_C_dvoma_bodmi"
        Me.Panel_C_dvoma_bodmi.Size = New System.Drawing.Size(32, 32)
        Me.Panel_C_dvoma_bodmi.TabIndex = 91
        '
        'Panel_C_troma_bodmi
        '
        Me.Panel_C_troma_bodmi.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_C_troma_bodmi.Location = New System.Drawing.Point(56, 95)
        Me.Panel_C_troma_bodmi.Name = "Panel_C_troma_bodmi"
        Me.Panel_C_troma_bodmi.Size = New System.Drawing.Size(32, 32)
        Me.Panel_C_troma_bodmi.TabIndex = 90
        '
        'GroupBox_operacie
        '
        Me.GroupBox_operacie.Controls.Add(Me.Panel_KVADRATURA)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_move)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_SCALE)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_hystoria_list)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_zaobli_kruh_kruh)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_zkosit_hrany)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_ZAOBLIT_PRIAMKA_KRUH)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_RADIUS_TWO_LINES)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_LINEAR_ARRAY)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_KOLMICA_PRIAMKA)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_DRAW_TEXT)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_KRUHOVE_POLE)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_MIRROR)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_CUTTING)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_cursor_select)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_EKVIDISTANTA)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_BACKWARD)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_KOTA)
        Me.GroupBox_operacie.Controls.Add(Me.Panel_FORWARD)
        Me.GroupBox_operacie.Location = New System.Drawing.Point(620, 27)
        Me.GroupBox_operacie.Name = "GroupBox_operacie"
        Me.GroupBox_operacie.Size = New System.Drawing.Size(332, 135)
        Me.GroupBox_operacie.TabIndex = 102
        Me.GroupBox_operacie.TabStop = False
        Me.GroupBox_operacie.Text = "Operácie:"
        '
        'Panel_KVADRATURA
        '
        Me.Panel_KVADRATURA.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_KVADRATURA.Location = New System.Drawing.Point(245, 57)
        Me.Panel_KVADRATURA.Name = "Panel_KVADRATURA"
        Me.Panel_KVADRATURA.Size = New System.Drawing.Size(32, 32)
        Me.Panel_KVADRATURA.TabIndex = 87
        '
        'Panel_move
        '
        Me.Panel_move.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_move.Location = New System.Drawing.Point(245, 19)
        Me.Panel_move.Name = "Panel_move"
        Me.Panel_move.Size = New System.Drawing.Size(32, 32)
        Me.Panel_move.TabIndex = 86
        '
        'Panel_SCALE
        '
        Me.Panel_SCALE.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_SCALE.Location = New System.Drawing.Point(207, 57)
        Me.Panel_SCALE.Name = "Panel_SCALE"
        Me.Panel_SCALE.Size = New System.Drawing.Size(32, 32)
        Me.Panel_SCALE.TabIndex = 85
        '
        'Panel_hystoria_list
        '
        Me.Panel_hystoria_list.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_hystoria_list.Location = New System.Drawing.Point(93, 19)
        Me.Panel_hystoria_list.Name = "Panel_hystoria_list"
        Me.Panel_hystoria_list.Size = New System.Drawing.Size(32, 32)
        Me.Panel_hystoria_list.TabIndex = 66
        '
        'GroupBox_cnc
        '
        Me.GroupBox_cnc.Controls.Add(Me.Panel_PROFIL_SETTING)
        Me.GroupBox_cnc.Controls.Add(Me.Panel_POLOTOVAR)
        Me.GroupBox_cnc.Controls.Add(Me.Panel_EDITOR)
        Me.GroupBox_cnc.Controls.Add(Me.Panel_POSTUP)
        Me.GroupBox_cnc.Controls.Add(Me.Panel_NUL_BOD)
        Me.GroupBox_cnc.Controls.Add(Me.Panel_PROFIL)
        Me.GroupBox_cnc.Location = New System.Drawing.Point(958, 27)
        Me.GroupBox_cnc.Name = "GroupBox_cnc"
        Me.GroupBox_cnc.Size = New System.Drawing.Size(123, 135)
        Me.GroupBox_cnc.TabIndex = 103
        Me.GroupBox_cnc.TabStop = False
        Me.GroupBox_cnc.Text = "CNC:"
        '
        'Panel_PROFIL_SETTING
        '
        Me.Panel_PROFIL_SETTING.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_PROFIL_SETTING.Enabled = False
        Me.Panel_PROFIL_SETTING.Location = New System.Drawing.Point(53, 95)
        Me.Panel_PROFIL_SETTING.Name = "Panel_PROFIL_SETTING"
        Me.Panel_PROFIL_SETTING.Size = New System.Drawing.Size(32, 32)
        Me.Panel_PROFIL_SETTING.TabIndex = 90
        Me.Panel_PROFIL_SETTING.Visible = False
        '
        'Panel_POLOTOVAR
        '
        Me.Panel_POLOTOVAR.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_POLOTOVAR.Location = New System.Drawing.Point(53, 19)
        Me.Panel_POLOTOVAR.Name = "Panel_POLOTOVAR"
        Me.Panel_POLOTOVAR.Size = New System.Drawing.Size(32, 32)
        Me.Panel_POLOTOVAR.TabIndex = 90
        '
        'GroupBox_pohlad
        '
        Me.GroupBox_pohlad.Controls.Add(Me.PANEL_VIEW_PORT_NEW)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_ANTIALIAS)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_GRID_SETTING)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_GRID_LOOKING)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_MAGNET)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_FARBA_POZADIA)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_NEXT_VIEW)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_ROTATE_RIGHT)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_PLANE_FIT)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_MOVE_LEFT)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_ROTATE_LEFT)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_MOVE_RIGHT)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_MOVE_UP)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_MOVE_DOWN)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_ZOOM_PLUS)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_ZOOM_ZERO)
        Me.GroupBox_pohlad.Controls.Add(Me.Panel_ZOOM_MINUS)
        Me.GroupBox_pohlad.Location = New System.Drawing.Point(118, 27)
        Me.GroupBox_pohlad.Name = "GroupBox_pohlad"
        Me.GroupBox_pohlad.Size = New System.Drawing.Size(252, 135)
        Me.GroupBox_pohlad.TabIndex = 104
        Me.GroupBox_pohlad.TabStop = False
        Me.GroupBox_pohlad.Text = "Pohľad:"
        '
        'PANEL_VIEW_PORT_NEW
        '
        Me.PANEL_VIEW_PORT_NEW.BackColor = System.Drawing.SystemColors.Control
        Me.PANEL_VIEW_PORT_NEW.Location = New System.Drawing.Point(209, 57)
        Me.PANEL_VIEW_PORT_NEW.Name = "PANEL_VIEW_PORT_NEW"
        Me.PANEL_VIEW_PORT_NEW.Size = New System.Drawing.Size(32, 32)
        Me.PANEL_VIEW_PORT_NEW.TabIndex = 23
        '
        'GroupBox_subor
        '
        Me.GroupBox_subor.Controls.Add(Me.Panel_DXF_import)
        Me.GroupBox_subor.Controls.Add(Me.Panel_NEW_PROJECT)
        Me.GroupBox_subor.Controls.Add(Me.Panel_OPEN_FILE)
        Me.GroupBox_subor.Controls.Add(Me.Panel_SAVE_FILE)
        Me.GroupBox_subor.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox_subor.Name = "GroupBox_subor"
        Me.GroupBox_subor.Size = New System.Drawing.Size(100, 135)
        Me.GroupBox_subor.TabIndex = 105
        Me.GroupBox_subor.TabStop = False
        Me.GroupBox_subor.Text = "Súbor:"
        '
        'Panel_DXF_import
        '
        Me.Panel_DXF_import.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_DXF_import.Location = New System.Drawing.Point(53, 57)
        Me.Panel_DXF_import.Name = "Panel_DXF_import"
        Me.Panel_DXF_import.Size = New System.Drawing.Size(32, 32)
        Me.Panel_DXF_import.TabIndex = 101
        '
        'Panel_NEW_PROJECT
        '
        Me.Panel_NEW_PROJECT.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_NEW_PROJECT.Location = New System.Drawing.Point(15, 19)
        Me.Panel_NEW_PROJECT.Name = "Panel_NEW_PROJECT"
        Me.Panel_NEW_PROJECT.Size = New System.Drawing.Size(32, 32)
        Me.Panel_NEW_PROJECT.TabIndex = 100
        '
        'Panel_LANGUAGE_SETTING
        '
        Me.Panel_LANGUAGE_SETTING.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_LANGUAGE_SETTING.Location = New System.Drawing.Point(1087, 46)
        Me.Panel_LANGUAGE_SETTING.Name = "Panel_LANGUAGE_SETTING"
        Me.Panel_LANGUAGE_SETTING.Size = New System.Drawing.Size(50, 32)
        Me.Panel_LANGUAGE_SETTING.TabIndex = 106
        '
        'Panel_register
        '
        Me.Panel_register.BackColor = System.Drawing.SystemColors.Control
        Me.Panel_register.Location = New System.Drawing.Point(1143, 46)
        Me.Panel_register.Name = "Panel_register"
        Me.Panel_register.Size = New System.Drawing.Size(32, 32)
        Me.Panel_register.TabIndex = 107
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1100, 122)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 23)
        Me.Button1.TabIndex = 86
        Me.Button1.Text = "cyklus_wawe"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_DRAW_POINT, Me.ToolStrip_DRAW_LINE, Me.ToolStrip_DRAW_ARC, Me.ToolStrip_PROFIL, Me.ToolStripSeparator1, Me.ToolStrip_FUNKCIE_CAD, Me.ToolStrip_FUNKCIE_CAM})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(146, 142)
        '
        'ToolStrip_DRAW_POINT
        '
        Me.ToolStrip_DRAW_POINT.Name = "ToolStrip_DRAW_POINT"
        Me.ToolStrip_DRAW_POINT.Size = New System.Drawing.Size(145, 22)
        Me.ToolStrip_DRAW_POINT.Text = "Bod"
        '
        'ToolStrip_DRAW_LINE
        '
        Me.ToolStrip_DRAW_LINE.Name = "ToolStrip_DRAW_LINE"
        Me.ToolStrip_DRAW_LINE.Size = New System.Drawing.Size(145, 22)
        Me.ToolStrip_DRAW_LINE.Text = "Čiara"
        '
        'ToolStrip_DRAW_ARC
        '
        Me.ToolStrip_DRAW_ARC.Name = "ToolStrip_DRAW_ARC"
        Me.ToolStrip_DRAW_ARC.Size = New System.Drawing.Size(145, 22)
        Me.ToolStrip_DRAW_ARC.Text = "Oblúk"
        '
        'ToolStrip_PROFIL
        '
        Me.ToolStrip_PROFIL.Name = "ToolStrip_PROFIL"
        Me.ToolStrip_PROFIL.Size = New System.Drawing.Size(145, 22)
        Me.ToolStrip_PROFIL.Text = "Profil"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(142, 6)
        '
        'ToolStrip_FUNKCIE_CAD
        '
        Me.ToolStrip_FUNKCIE_CAD.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_STRIHANIE, Me.ToolStrip_KOLMICA, Me.ToolStrip_LINEARNE_POLE, Me.ToolStrip_KRUHOVE_POLE, Me.ToolStrip_POSUNUTIE, Me.ToolStrip_ZMENA_MIERKY, Me.ToolStrip_ZRKADLENIE, Me.ToolStrip_TEXT, Me.ToolStrip_ZKOSIT_ZAOBLIT, Me.ToolStrip_PRIPNUT_TVAR})
        Me.ToolStrip_FUNKCIE_CAD.Name = "ToolStrip_FUNKCIE_CAD"
        Me.ToolStrip_FUNKCIE_CAD.Size = New System.Drawing.Size(145, 22)
        Me.ToolStrip_FUNKCIE_CAD.Text = "Funkcie CAD"
        '
        'ToolStrip_STRIHANIE
        '
        Me.ToolStrip_STRIHANIE.Name = "ToolStrip_STRIHANIE"
        Me.ToolStrip_STRIHANIE.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_STRIHANIE.Text = "Strihanie"
        '
        'ToolStrip_KOLMICA
        '
        Me.ToolStrip_KOLMICA.Name = "ToolStrip_KOLMICA"
        Me.ToolStrip_KOLMICA.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_KOLMICA.Text = "Kolmica"
        '
        'ToolStrip_LINEARNE_POLE
        '
        Me.ToolStrip_LINEARNE_POLE.Name = "ToolStrip_LINEARNE_POLE"
        Me.ToolStrip_LINEARNE_POLE.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_LINEARNE_POLE.Text = "Lineárne pole"
        '
        'ToolStrip_KRUHOVE_POLE
        '
        Me.ToolStrip_KRUHOVE_POLE.Name = "ToolStrip_KRUHOVE_POLE"
        Me.ToolStrip_KRUHOVE_POLE.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_KRUHOVE_POLE.Text = "Kruhové pole"
        '
        'ToolStrip_POSUNUTIE
        '
        Me.ToolStrip_POSUNUTIE.Name = "ToolStrip_POSUNUTIE"
        Me.ToolStrip_POSUNUTIE.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_POSUNUTIE.Text = "Posunutie"
        '
        'ToolStrip_ZMENA_MIERKY
        '
        Me.ToolStrip_ZMENA_MIERKY.Name = "ToolStrip_ZMENA_MIERKY"
        Me.ToolStrip_ZMENA_MIERKY.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_ZMENA_MIERKY.Text = "Zmena mierky"
        '
        'ToolStrip_ZRKADLENIE
        '
        Me.ToolStrip_ZRKADLENIE.Name = "ToolStrip_ZRKADLENIE"
        Me.ToolStrip_ZRKADLENIE.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_ZRKADLENIE.Text = "Zrkadlenie"
        '
        'ToolStrip_TEXT
        '
        Me.ToolStrip_TEXT.Name = "ToolStrip_TEXT"
        Me.ToolStrip_TEXT.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_TEXT.Text = "Text"
        '
        'ToolStrip_ZKOSIT_ZAOBLIT
        '
        Me.ToolStrip_ZKOSIT_ZAOBLIT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_ZKOSIT_DVE_PRIAMKY, Me.ToolStrip_ZAOBLIT_DVE_PRIAMKY, Me.ToolStrip_ZAOBLIT_PRIAMKA_KRUH, Me.ToolStrip_ZAOBLIT_KRUH_KRUH})
        Me.ToolStrip_ZKOSIT_ZAOBLIT.Name = "ToolStrip_ZKOSIT_ZAOBLIT"
        Me.ToolStrip_ZKOSIT_ZAOBLIT.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_ZKOSIT_ZAOBLIT.Text = "Zkosiť-zaobliť"
        '
        'ToolStrip_ZKOSIT_DVE_PRIAMKY
        '
        Me.ToolStrip_ZKOSIT_DVE_PRIAMKY.Name = "ToolStrip_ZKOSIT_DVE_PRIAMKY"
        Me.ToolStrip_ZKOSIT_DVE_PRIAMKY.Size = New System.Drawing.Size(187, 22)
        Me.ToolStrip_ZKOSIT_DVE_PRIAMKY.Text = "Zkosiť dve priamky"
        '
        'ToolStrip_ZAOBLIT_DVE_PRIAMKY
        '
        Me.ToolStrip_ZAOBLIT_DVE_PRIAMKY.Name = "ToolStrip_ZAOBLIT_DVE_PRIAMKY"
        Me.ToolStrip_ZAOBLIT_DVE_PRIAMKY.Size = New System.Drawing.Size(187, 22)
        Me.ToolStrip_ZAOBLIT_DVE_PRIAMKY.Text = "Zaobliť dve priamky"
        '
        'ToolStrip_ZAOBLIT_PRIAMKA_KRUH
        '
        Me.ToolStrip_ZAOBLIT_PRIAMKA_KRUH.Name = "ToolStrip_ZAOBLIT_PRIAMKA_KRUH"
        Me.ToolStrip_ZAOBLIT_PRIAMKA_KRUH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStrip_ZAOBLIT_PRIAMKA_KRUH.Text = "Zaobliť priamka-kruh"
        '
        'ToolStrip_ZAOBLIT_KRUH_KRUH
        '
        Me.ToolStrip_ZAOBLIT_KRUH_KRUH.Name = "ToolStrip_ZAOBLIT_KRUH_KRUH"
        Me.ToolStrip_ZAOBLIT_KRUH_KRUH.Size = New System.Drawing.Size(187, 22)
        Me.ToolStrip_ZAOBLIT_KRUH_KRUH.Text = "Zaobliť kruh-kruh"
        '
        'ToolStrip_PRIPNUT_TVAR
        '
        Me.ToolStrip_PRIPNUT_TVAR.Name = "ToolStrip_PRIPNUT_TVAR"
        Me.ToolStrip_PRIPNUT_TVAR.Size = New System.Drawing.Size(150, 22)
        Me.ToolStrip_PRIPNUT_TVAR.Text = "Pripnúť tvar"
        '
        'ToolStrip_FUNKCIE_CAM
        '
        Me.ToolStrip_FUNKCIE_CAM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_NULOVY_BOD, Me.ToolStrip_POSTUP, Me.ToolStrip_NC_KOD})
        Me.ToolStrip_FUNKCIE_CAM.Name = "ToolStrip_FUNKCIE_CAM"
        Me.ToolStrip_FUNKCIE_CAM.Size = New System.Drawing.Size(145, 22)
        Me.ToolStrip_FUNKCIE_CAM.Text = "Funkcie CAM"
        '
        'ToolStrip_NULOVY_BOD
        '
        Me.ToolStrip_NULOVY_BOD.Name = "ToolStrip_NULOVY_BOD"
        Me.ToolStrip_NULOVY_BOD.Size = New System.Drawing.Size(136, 22)
        Me.ToolStrip_NULOVY_BOD.Text = "Nulový bod"
        '
        'ToolStrip_POSTUP
        '
        Me.ToolStrip_POSTUP.Name = "ToolStrip_POSTUP"
        Me.ToolStrip_POSTUP.Size = New System.Drawing.Size(136, 22)
        Me.ToolStrip_POSTUP.Text = "Postup"
        '
        'ToolStrip_NC_KOD
        '
        Me.ToolStrip_NC_KOD.Name = "ToolStrip_NC_KOD"
        Me.ToolStrip_NC_KOD.Size = New System.Drawing.Size(136, 22)
        Me.ToolStrip_NC_KOD.Text = "NC Kód"
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(178, 23)
        Me.Panel2.TabIndex = 108
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1924, 726)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel_register)
        Me.Controls.Add(Me.Panel_LANGUAGE_SETTING)
        Me.Controls.Add(Me.GroupBox_subor)
        Me.Controls.Add(Me.GroupBox_pohlad)
        Me.Controls.Add(Me.GroupBox_cnc)
        Me.Controls.Add(Me.GroupBox_operacie)
        Me.Controls.Add(Me.GroupBox_objekty)
        Me.Controls.Add(Me.PANEL_WINDOWED_PROGRAM)
        Me.Controls.Add(Me.Panel_MINIMALIZUJ_PROGRAM)
        Me.Controls.Add(Me.Stavovy_riadok)
        Me.Controls.Add(Me.Panel_ZATVOR_PROGRAM)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Silex 2D CadCam"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox_objekty.ResumeLayout(False)
        Me.GroupBox_operacie.ResumeLayout(False)
        Me.GroupBox_cnc.ResumeLayout(False)
        Me.GroupBox_pohlad.ResumeLayout(False)
        Me.GroupBox_subor.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
