' Prepares the main window of a drawing editor when it first loads, and provides the two helpers
' that fill its image fields. Form1_Load runs in a fixed order. First ZAVED_NAHRADNE_IKONY fills
' every empty public image field, using sizes from VELKOST_NAHRADNEJ_IKONY. Then pure white is
' made transparent in the icon bitmaps and the icons are hung on the toolbar panels, most
' switchable panels starting on their OFF image. Next it resets the shared state of the multi-step
' editing operations to empty arrays and starting phases, stretches the borderless window over the
' screen's working area, and sets three views and a reference square. Last it reads the language
' setting, loads the default file and records the first history entry.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Management
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.AccessControl
Imports System.Timers
Imports System.Math
Imports System.Security.Cryptography
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' ZAVED_NAHRADNE_IKONY walks the public Bitmap fields by reflection. Any field still Nothing
    ''' at the start of Form1_Load receives a solid bitmap, so each of these is a live object by the
    ''' time a MakeTransparent call in Form1_Load reaches it.
    ''' </summary>
    Public COMPUTER_ID As Bitmap
    Public EMAIL As Bitmap
    Public KEY As Bitmap
    Public IKONA_MOUSE_ROTATE As Bitmap
    Public IKONA_MOUSE_LEFT_CLICK As Bitmap
    Public IKONA_MOUSE_MOVE As Bitmap
    Public IKONA_MOUSE_RIGHT_CLICK As Bitmap
    Public SCALE_ICON_OFF As Bitmap
    Public SCALE_ICON_ON As Bitmap
    Public IKONA_MOUSE_MOVE_ONLY As Bitmap
    Public IKONA_KEYBOARD_ESC As Bitmap
    Public IKONA_KEYBOARD_XY As Bitmap
    Public IKONA_KEYBOARD_BACKSPACE As Bitmap
    Public IKONA_KEYBOARD_DELETE As Bitmap
    Public IKONA_KEYBOARD_C As Bitmap
    Public IKONA_MOUSE_CURSOR_MAGNET As Bitmap
    Public IKONA_MOUSE_CURSOR_END_POINT_LINE As Bitmap
    Public IKONA_SELECTED_POINT As Bitmap
    Public IKONA_SELECTED_LINE As Bitmap
    Public IKONA_SELECTED_C As Bitmap
    Public IKONA_START_POINT_LINE As Bitmap
    Public IKONA_END_POINT_LINE As Bitmap
    Public IKONA_CENTER_LINE_POINT As Bitmap
    Public IKONA_C_CENTER_POINT As Bitmap
    Public NULL_POINT_DETECTED As Bitmap
    Public PLANE_POINT_DETECTED As Bitmap
    Public IKONA_C_CENTER_POINT_ARC As Bitmap
    Public IKONA_C_START_POINT As Bitmap
    Public IKONA_C_END_POINT As Bitmap
    Public IKONA_TWO_C_INTERSECTION_POINT As Bitmap
    Public SPLINE_TYPE_A As Bitmap
    Public SPLINE_TYPE_B As Bitmap
    Public SPLINE_TYPE_C As Bitmap
    Public IKONA_ROTACIA_LEFT As Bitmap
    Public IKONA_ROTACIA_RIGHT As Bitmap
    Public IKONA_PRIESECNIK_USECKA As Bitmap
    Public IKONA_PRIESECNIK_USECKA_KRUZNICA As Bitmap
    Public IKONA_CERVENA_KOTVA_BOD As Bitmap
    Public IKONA_CERVENA_KOTVA_PRIAMKA As Bitmap
    Public IKONA_CERVENA_KOTVA_KRUH As Bitmap
    Public IKONA_ADD_ITEM As Bitmap
    Public CURSOR_CUTTING As Bitmap
    Public IKONA_BAC As Bitmap
    Public IKONA_FOR As Bitmap
    Public IKONA_HYSTORY_LIST_OFF As Bitmap
    Public IKONA_HYSTORY_LIST_ON As Bitmap
    Public IKONA_MIROR1 As Bitmap
    Public IKONA_MIROR2 As Bitmap
    Public IKONA_LINERNE_POLE_RIGHT As Bitmap
    Public IKONA_LINERNE_POLE_LEFT As Bitmap
    Public IKONA_LINERNE_POLE_CURSOR_1 As Bitmap
    Public IKONA_LINERNE_POLE_CURSOR_2 As Bitmap
    Public IKONA_KRUHOVE_POLE_CURSOR_1 As Bitmap
    Public IKONA_KRUHOVE_POLE_CURSOR_2 As Bitmap
    Public IKONA_KRUHOVE_POLE_RIGHT As Bitmap
    Public IKONA_KRUHOVE_POLE_LEFT As Bitmap
    Public KURZOR_ZRAZ_HRANU_STEP1 As Bitmap
    Public KURZOR_ZRAZ_HRANU_STEP2 As Bitmap
    Public KURZOR_KOTOVANIE As Bitmap
    Public IKONA_ZAOBLIT_PRIAMKU_A_KRUZNICU_OFF As Bitmap
    Public IKONA_ZAOBLIT_PRIAMKU_A_KRUZNICU_ON As Bitmap
    Public IKONA_KOLMICA_NA_PRIAMKU_ON As Bitmap
    Public IKONA_KOLMICA_NA_PRIAMKU_OFF As Bitmap
    Public IKONA_CLOSE_APPLICATION As Bitmap
    Public IKONA_MINIMIZE_APPLICATION As Bitmap
    Public IKONA_WINDOWED_APPLICATION As Bitmap
    Public IKONA_STROMOVY_UZOL_PLUS As Bitmap
    Public IKONA_STROMOVY_UZOL_MINUS As Bitmap
    Public OK_SMAL As Bitmap
    Public NOT_OK_SMAL As Bitmap
    Public ON_K_SMAL As Bitmap
    Public NOT_ON_K_SMAL As Bitmap
    Public ON_L_SMAL As Bitmap
    Public NOT_ON_L_SMAL As Bitmap
    Public IKONA_ZAOBLIT_KRUZNICU_A_KRUZNICU_OFF As Bitmap
    Public TRIANGLE_LEGITIMITY_NOT_OK As Bitmap
    Public TRIANGLE_LEGITIMITY_OK As Bitmap
    Public CIRCLE_CENTER_LEGITIMITY_OK As Bitmap
    Public CIRCLE_CENTER_LEGITIMITY_NOT As Bitmap
    Public LINE_CUT_LEGITIMITY_OK As Bitmap
    Public LINE_CUT_LEGITIMITY_NOT As Bitmap
    Public CIRCLE_CUT_LEGITIMITY_OK As Bitmap
    Public CIRCLE_CUT_LEGITIMITY_NOT As Bitmap
    Public MOVE_ICON_ON As Bitmap
    Public MOVE_ICON_OFF As Bitmap
    Public IKONA_EKVIDISTANTA_ON As Bitmap
    Public IKONA_EKVIDISTANTA_OFF As Bitmap
    Public IKONA_PP As Bitmap
    Public IKONA_PK As Bitmap
    Public IKONA_KP As Bitmap
    Public IKONA_KK As Bitmap
    Public IKONA_P_END As Bitmap
    Public IKONA_K_END As Bitmap
    Public IKONA_180ST As Bitmap
    Public LEGITIMITA_C_NA_P1_P2_OK As Bitmap
    Public LEGITIMITA_C_NA_P1_P2_NOT_OK As Bitmap
    Public IKONA_REVERSE_LINE_OK As Bitmap
    Public IKONA_REVERSE_LINE_NOT_OK As Bitmap
    Public IKONA_DLZKA_L_OK As Bitmap
    Public IKONA_DLZKA_L_NOT_OK As Bitmap
    Public EKVIDISTANTA_UZATVORENA_OK As Bitmap
    Public EKVIDISTANTA_UZATVORENA_NOT_OK As Bitmap
    Public EKVIDISTANTA_NEUZATVORENA_OK As Bitmap
    Public EKVIDISTANTA_NEUZATVORENA_NOT_OK As Bitmap
    Public IKONA_EDITOR_ON As Bitmap
    Public IKONA_EDITOR_OFF As Bitmap
    Public IKONA_PROFIL_OFF As Bitmap
    Public IKONA_PROFIL_ON As Bitmap
    Public IKONA_PROFIL_SETTING_OFF As Bitmap
    Public IKONA_PROFIL_SETTING_ON As Bitmap
    Public IKONA_PROFIL_SELECT As Bitmap
    Public IKONA_UZOL As Bitmap
    Public IKONA_NEKONECNY_PROFIL As Bitmap
    Public IKONA_OBYCAJNY_PROFIL As Bitmap
    Public IKONA_G02 As Bitmap
    Public IKONA_G03 As Bitmap
    Public IKONA_G40 As Bitmap
    Public IKONA_G41 As Bitmap
    Public IKONA_G42 As Bitmap
    Public IKONA_POSTUP_ON As Bitmap
    Public IKONA_POSTUP_OFF As Bitmap
    Public CHLADENIE_ZIADNE As Bitmap
    Public CHLADENIE_VODA As Bitmap
    Public CHLADENIE_VZDUCH As Bitmap
    Public CHLADENIE_VNUTORNE As Bitmap
    Public OTACKY_PRAVE As Bitmap
    Public OTACKY_LAVE As Bitmap
    ''' <summary>
    ''' For these numbered FRAME series, VELKOST_NAHRADNEJ_IKONY has no matching pattern, so an
    ''' empty one is sized 32 x 32. Every member of every series gets its own MakeTransparent call
    ''' in Form1_Load.
    ''' </summary>
    Public VRTANIE_NAVRTAT_ON_FRAME1 As Bitmap
    Public VRTANIE_NAVRTAT_ON_FRAME2 As Bitmap
    Public VRTANIE_NAVRTAT_ON_FRAME3 As Bitmap
    Public VRTANIE_NAVRTAT_ON_FRAME4 As Bitmap
    Public VRTANIE_DEGRES_ON_FRAME1 As Bitmap
    Public VRTANIE_DEGRES_ON_FRAME2 As Bitmap
    Public VRTANIE_DEGRES_ON_FRAME3 As Bitmap
    Public VRTANIE_DEGRES_ON_FRAME4 As Bitmap
    Public VRTANIE_DEGRES_ON_FRAME5 As Bitmap
    Public VRTANIE_DEGRES_ON_FRAME6 As Bitmap
    Public VRTANIE_DEGRES_ON_FRAME7 As Bitmap
    Public VRTANIE_DEGRES_ON_FRAME8 As Bitmap
    Public VRTANIE_DEGRES_ON_FRAME9 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME1 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME2 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME3 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME4 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME5 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME6 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME7 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME8 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME9 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME10 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME11 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME12 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME13 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME14 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME15 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME16 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME17 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME18 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME19 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME20 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME21 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME22 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME23 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME24 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME25 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME26 As Bitmap
    Public VRTANIE_THREAD_ON_FRAME27 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL1 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL2 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL3 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL4 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL5 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL6 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL7 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL8 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL9 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL10 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL11 As Bitmap
    Public FREZOVANIE_PLANE_ON_MILL12 As Bitmap
    Public MILL_ON_PROFIL_FRAME1 As Bitmap
    Public MILL_ON_PROFIL_FRAME2 As Bitmap
    Public MILL_ON_PROFIL_FRAME3 As Bitmap
    Public MILL_ON_PROFIL_FRAME4 As Bitmap
    Public MILL_ON_PROFIL_FRAME5 As Bitmap
    Public MILL_ON_PROFIL_FRAME6 As Bitmap
    Public MILL_ON_PROFIL_FRAME7 As Bitmap
    Public MILL_ON_PROFIL_FRAME8 As Bitmap
    Public MILL_ON_PROFIL_FRAME9 As Bitmap
    Public MILL_ON_PROFIL_FRAME10 As Bitmap
    Public MILL_ON_PROFIL_FRAME11 As Bitmap
    Public MILL_ON_PROFIL_FRAME12 As Bitmap
    Public MILL_ON_PROFIL_FRAME13 As Bitmap
    Public MILL_ON_PROFIL_FRAME14 As Bitmap
    Public MILL_ON_PROFIL_FRAME15 As Bitmap
    Public MILL_DRAZKA_ON_FRAME1 As Bitmap
    Public MILL_DRAZKA_ON_FRAME2 As Bitmap
    Public MILL_DRAZKA_ON_FRAME3 As Bitmap
    Public MILL_DRAZKA_ON_FRAME4 As Bitmap
    Public MILL_DRAZKA_ON_FRAME5 As Bitmap
    Public MILL_DRAZKA_ON_FRAME6 As Bitmap
    Public MILL_DRAZKA_ON_FRAME7 As Bitmap
    Public MILL_DRAZKA_ON_FRAME8 As Bitmap
    Public MILL_DRAZKA_ON_FRAME9 As Bitmap
    Public MILL_DRAZKA_ON_FRAME10 As Bitmap
    Public MILL_DRAZKA_WAVE_ON_FRAME1 As Bitmap
    ''' <summary>
    ''' Names starting with POSTUP_ get 16 x 16 from VELKOST_NAHRADNEJ_IKONY unless an earlier case
    ''' takes them. The ARROW and ITEM names get 17 x 29. Four exact operation names get 32 x 32.
    ''' The _SMAL names still get 16 x 16, because the POSTUP_ pattern is tested before the _SMAL
    ''' pattern.
    ''' </summary>
    Public POSTUP_NASTROJ_VRTAK As Bitmap
    Public POSTUP_NASTROJ_FR_VAL As Bitmap
    Public POSTUP_NASTROJ_FR_T As Bitmap
    Public POSTUP_NASTROJ_FR_ZAV As Bitmap
    Public POSTUP_NASTROJ_ZAVITNIK As Bitmap
    ''' <summary>
    ''' Both NAPOVEDA_FR_ fields match the NAPOVEDA_FR_* case and are sized 70 x 110 when empty.
    ''' </summary>
    Public NAPOVEDA_FR_T As Bitmap
    Public NAPOVEDA_FR_ZAV As Bitmap
    Public POSTUP_OPERACIA_NAVRTAT As Bitmap
    Public POSTUP_OPERACIA_DEGRESIVNE_VRTAT As Bitmap
    Public POSTUP_OPERACIA_ZAVITOVAT As Bitmap
    Public POSTUP_OPERACIA_FREZOVAT_ROVINU As Bitmap
    Public POSTUP_OPERACIA_FREZOVAT_PROFIL As Bitmap
    Public POSTUP_OPERACIA_FREZOVAT_DRAZKU As Bitmap
    Public POSTUP_OPERACIA_FREZOVAT_DRAZKU_WAVE As Bitmap
    Public POSTUP_OPERACIA_FREZOVAT_ZAVIT As Bitmap
    Public POSTUP_OPERACIA_FREZOVAT_ZAVIT_SMAL As Bitmap
    Public POSTUP_OPERACIA_FREZOVAT_ZAPICH As Bitmap
    Public POSTUP_OPERACIA_FREZOVAT_ZAPICH_SMAL As Bitmap
    Public POSTUP_OPERACIA_RIADKOVAT_HRANU As Bitmap
    Public POSTUP_OPERACIA_RIADKOVAT_HRANU_SMAL As Bitmap
    Public POSTUP_OPERACIA_RIADKOVAT_ZAOBLENIE As Bitmap
    Public POSTUP_OPERACIA_RIADKOVAT_ZAOBLENIE_SMAL As Bitmap
    Public POSTUP_OPERACIA_PODSTROM As Bitmap
    Public POSTUP_OPERACIA_PODSTROM_ALERT As Bitmap
    Public POSTUP_OPERACIA_STROM As Bitmap
    Public GRAFIKA_VRTAT As Bitmap
    Public GRAFIKA_ZAVITOVAT As Bitmap
    Public IKONA_MACHINE As Bitmap
    Public POSTUP_POLOTOVAR_STROM As Bitmap
    Public POSTUP_POLOTOVAR_STROM_ALERT As Bitmap
    Public PROFIL_UZATVORENY As Bitmap
    Public PROFIL_NEUZATVORENY As Bitmap
    Public LEGITIMITA_PROFILU_NEUZATVORENEHO_OK As Bitmap
    Public LEGITIMITA_PROFILU_NEUZATVORENEHO_NOT_OK As Bitmap
    Public LEGITIMITA_PROFILU_UZATVORENEHO_OK As Bitmap
    Public LEGITIMITA_PROFILU_UZATVORENEHO_NOT_OK As Bitmap
    Public LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_NOT_OK As Bitmap
    Public LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_OK As Bitmap
    Public LEGITIMITA_PROFILU_POCET_N_NOT_OK As Bitmap
    Public LEGITIMITA_PROFILU_POCET_N_OK As Bitmap
    ''' <summary>
    ''' The three ZAPICH height-type fields differ only in their last letter, which is what the
    ''' single-character ? pattern in VELKOST_NAHRADNEJ_IKONY relies on to give them 80 x 160.
    ''' </summary>
    Public OPERACIA_ZAPICH_VYSKA_TYP_A As Bitmap
    Public OPERACIA_ZAPICH_VYSKA_TYP_B As Bitmap
    Public OPERACIA_ZAPICH_VYSKA_TYP_C As Bitmap
    Public IKONA_OK_BUTTON_MOUSE_ON As Bitmap
    Public IKONA_OK_BUTTON_MOUSE_OUT As Bitmap
    Public IKONA_KOTA_SEARCHED_POINT As Bitmap
    Public PRES As Integer
    Public priesecnik_popis As String
    Public ZAOBLENIE_PRIAMKA_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE As ZAOBLENIE_V_LISTBOXE
    ''' <summary>
    ''' Form1_Load fills this from PRECITAJ_NASTAVENIA_FORMULARU("frm_lang") and reads only element
    ''' 0. The returned array needs at least one element, or the load stops with an index error.
    ''' </summary>
    Public NASTAVENIA_LANG() As RETAZEC_A_INDEX_STR
    Public BMP2 As Bitmap
    Public EKVIDISTANTA_LISTBOX_SELECTED_INDEX As Integer
    Public EKVIDISTANTA_VYSTUP_LEFT_OK As Boolean
    Public EKVIDISTANTA_VYSTUP_RIGHT_OK As Boolean
    Public FORMULAR_HODNOTA_KOTY_RETAZEC_VSTUPU As String
    Public FORMULAR_USECKA_SETTING_PREVRATENIE As Boolean
    Public FORMULAR_USECKA_SETTING_VYKONAVAM_ZMENY As Boolean
    Public FORMULAR_USECKA_SETTING_ZMENA_DLZKY As Boolean
    Public FORMULAR_USECKA_SETTING_ZMENA_SUR_X1 As Boolean
    Public FORMULAR_USECKA_SETTING_ZMENA_SUR_X2 As Boolean
    Public FORMULAR_USECKA_SETTING_ZMENA_SUR_Y1 As Boolean
    Public FORMULAR_USECKA_SETTING_ZMENA_SUR_Y2 As Boolean
    Public FORMULAR_USECKA_SETTING_ZMENA_UHLA As Boolean
    Public FORMULAR_USECKA_SETTING_ZOBRAZENY As Boolean
    Public IKONA_ZAOBLIT_KRUZNICU_A_KRUZNICU_ON As Bitmap
    Public KOLMICA_VYSLEDOK As USECKA
    Public PROFIL_LISTBOX_SELEKTOVANY As Integer
    Public ULOZ_SUBOR_BITMAPA As Bitmap
    Public UZLY_PROFILU() As B
    Public ZNACKA_IKONA() As ZNACKA_OBRAZOK


    ''' <summary>
    ''' Handles the form's Load event, which fires once before the form is first shown. Everything
    ''' set here is the starting state the other handlers find, and several steps depend on the
    ''' order they run in.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This must run before any MakeTransparent call or BackgroundImage assignment below. Those
        ' lines dereference the public image fields, and this call turns each field still Nothing
        ' into a real bitmap, so none of them throws a NullReferenceException.
        ZAVED_NAHRADNE_IKONY()
        ULOZ_IDETIFIKATOR_KOMPU()
        ' The locked image is placed before KONTROLA_REGISTRACIE runs. Whatever image that call
        ' leaves on Panel_register is the one shown; if it changes nothing, the locked image
        ' stays.
        Panel_register.BackgroundImage = IKONA_LOCKED_KEY
        KONTROLA_REGISTRACIE()
        ZAVED_IKONY_MENUSTRIP()
        ' With KeyPreview on, the form's own key handlers see each key before the focused control
        ' does, whichever panel or box has focus.
        Me.KeyPreview = True


        ' Raises the whole process to the High priority class, so its threads are scheduled ahead
        ' of Normal-priority processes for as long as it runs.
        Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.High
        POSUVNIK_STROMU.X = 0
        POSUVNIK_STROMU.Y = 0
        POSUVNIK_STROMU.Width = 18
        POSUVNIK_STROMU.Height = 10
        ' In OwnerDrawFixed mode the combo paints no item text by itself. Each item, all of one
        ' height, is drawn by the combo's DrawItem handler, so what the list shows is whatever
        ' that handler paints for the item.
        Form_usecka_seting.ComboBox1_TYP_CIARY.DrawMode = DrawMode.OwnerDrawFixed
        ' Cleared first so the list holds exactly the names added below, even if the designer had
        ' put items in it.
        Form_usecka_seting.ComboBox1_TYP_CIARY.Items.Clear()
        ' GetNames returns the DashStyle names ordered by value: Solid, Dash, Dot, DashDot,
        ' DashDotDot, Custom. Custom draws from a separate DashPattern; skipping it leaves five
        ' items whose list index equals their DashStyle value. For example, index 3 is DashDot,
        ' value 3.
        For Each item In [Enum].GetNames(GetType(DashStyle))
            If item <> "Custom" Then Form_usecka_seting.ComboBox1_TYP_CIARY.Items.Add(item)
        Next
        ' Index 0 is Solid, the same style that REFERENCNA_CIARA and USECKA_TYP_CIARY start with
        ' further down.
        Form_usecka_seting.ComboBox1_TYP_CIARY.SelectedIndex = 0
        ' Show is non-modal: the logo form appears and Form1_Load carries on at once without
        ' waiting for it to close.
        Form_logo_screen.Show()
        REFERENCNA_CIARA.NAZOV = "EMPTY_STRING"
        REFERENCNA_CIARA.HRUBKA = 2
        REFERENCNA_CIARA.FARBA = Color.Black
        REFERENCNA_CIARA.STYL = DashStyle.Solid
        ' Called only after the name, width 2, black colour and solid style are all set, because
        ' the procedure receives the structure with exactly those values.
        PROCEDURA_VYTVOR_IKONU_CIARY(REFERENCNA_CIARA)

        '---------- IKONA CIARY / NAVOLENIE ---------------
        COMPUTER_ID.MakeTransparent(Color.White)
        ' MakeTransparent changes the bitmap itself. Every pixel that is exactly white (255, 255,
        ' 255) becomes fully transparent, while near-white pixels such as (250, 250, 250) stay
        ' opaque. Every MakeTransparent call in this method passes Color.White.
        EMAIL.MakeTransparent(Color.White)
        KEY.MakeTransparent(Color.White)

        '---------- IKONA VIEW_PORT  ---------------
        IKONA_VIEW_PORT.MakeTransparent(Color.White)
        ' A panel draws its BackgroundImage over its BackColor, so the pixels just made
        ' transparent show the panel's own colour.
        Panel_NEXT_VIEW.BackgroundImage = IKONA_VIEW_PORT

        '---------- IKONA KOS  ---------------
        IKONA_KOS.MakeTransparent(Color.White)

        '---------- IKONA VIEW_PORT_ZOOM ---------------
        IKONA_VIEW_PORT_ZOOM.MakeTransparent(Color.White)

        '---------- IKONA VIEW_PORT NEW ---------------
        IKONA_VIEW_PORT_NEW.MakeTransparent(Color.White)
        PANEL_VIEW_PORT_NEW.BackgroundImage = IKONA_VIEW_PORT_NEW

        '---------- IKONA ROTATE_RIGHT_VIEW_PORT ---------------
        IKONA_VIEW_PORT_R_R.MakeTransparent(Color.White)
        Panel_ROTATE_RIGHT.BackgroundImage = IKONA_VIEW_PORT_R_R

        '---------- IKONA ROTATE_LEFT_VIEW_PORT ---------------
        IKONA_VIEW_PORT_R_L.MakeTransparent(Color.White)
        Panel_ROTATE_LEFT.BackgroundImage = IKONA_VIEW_PORT_R_L

        '---------- IKONA VIEW_PORT PLANE0 ---------------
        IKONA_VIEW_PORT_PLANE0.MakeTransparent(Color.White)
        Panel_PLANE_FIT.BackgroundImage = IKONA_VIEW_PORT_PLANE0

        '---------- IKONA VIEW_PORT MOVE UP ------------
        IKONA_VIEW_PORT_MOVE_UP.MakeTransparent(Color.White)
        Panel_MOVE_UP.BackgroundImage = IKONA_VIEW_PORT_MOVE_UP

        '---------- IKONA VIEW_PORT MOVE DOWN ------------
        IKONA_VIEW_PORT_MOVE_DOWN.MakeTransparent(Color.White)
        Panel_MOVE_DOWN.BackgroundImage = IKONA_VIEW_PORT_MOVE_DOWN

        '---------- IKONA VIEW_PORT MOVE RIGHT ------------
        IKONA_VIEW_PORT_MOVE_RIGHT.MakeTransparent(Color.White)
        Panel_MOVE_RIGHT.BackgroundImage = IKONA_VIEW_PORT_MOVE_RIGHT

        '---------- IKONA VIEW_PORT MOVE LEFT ------------
        IKONA_VIEW_PORT_MOVE_LEFT.MakeTransparent(Color.White)
        Panel_MOVE_LEFT.BackgroundImage = IKONA_VIEW_PORT_MOVE_LEFT

        '---------- IKONA VIEW_PORT ZOOM_PLUS ------------
        IKONA_VIEW_PORT_ZOOM_IN.MakeTransparent(Color.White)
        Panel_ZOOM_PLUS.BackgroundImage = IKONA_VIEW_PORT_ZOOM_IN

        '---------- IKONA VIEW_PORT ZOOM_MINUS ------------
        IKONA_VIEW_PORT_ZOOM_OUT.MakeTransparent(Color.White)
        Panel_ZOOM_MINUS.BackgroundImage = IKONA_VIEW_PORT_ZOOM_OUT

        '---------- IKONA VIEW_PORT ZOOM_ZERO ------------
        IKONA_VIEW_PORT_ZOOM0.MakeTransparent(Color.White)
        Panel_ZOOM_ZERO.BackgroundImage = IKONA_VIEW_PORT_ZOOM0

        '---------- IKONA VIEW_PORT ANTIALAISING ------------
        IKONA_VIEW_PORT_NO_AA.MakeTransparent(Color.White)
        IKONA_VIEW_PORT_AA.MakeTransparent(Color.White)
        ' The panel starts on the antialiased icon, matching SMOT = SmoothingMode.AntiAlias and
        ' ANTIALIAS = True set further down. The no-antialias bitmap is made transparent too but
        ' not shown yet.
        Panel_ANTIALIAS.BackgroundImage = IKONA_VIEW_PORT_AA

        '---------- IKONA VIEW_PORT FARBA_POZADIA ------------
        IKONA_VIEW_PORT_BC.MakeTransparent(Color.White)
        Panel_FARBA_POZADIA.BackgroundImage = IKONA_VIEW_PORT_BC

        '---------- IKONA FILE NEW PROJECT ------------
        IKONA_FILE_NEW.MakeTransparent(Color.White)
        Panel_NEW_PROJECT.BackgroundImage = IKONA_FILE_NEW

        '---------- IKONA FILE SAVE ------------
        IKONA_FILE_SAVE.MakeTransparent(Color.White)
        Panel_SAVE_FILE.BackgroundImage = IKONA_FILE_SAVE

        '---------- IKONA OTVOR SUBOR ------------
        IKONA_FILE_OPEN.MakeTransparent(Color.White)
        Panel_OPEN_FILE.BackgroundImage = IKONA_FILE_OPEN

        '---------- IKONA EXPORT DO HTML -----------
        IKONA_HTML_EXPORT.MakeTransparent(Color.White)

        '---------- IKONA IMPORT DXF ------------
        IKONA_FILE_IMPORT_DXF.MakeTransparent(Color.White)
        Panel_DXF_import.BackgroundImage = IKONA_FILE_IMPORT_DXF

        '---------- IKONA GRID LOOK ON ------------
        IKONA_GRID_LOOK_ON.MakeTransparent(Color.White)
        ' The grid-view panel starts on its ON image, unlike the grid-setting panel and most other
        ' toggles, which start on OFF.
        Panel_GRID_LOOKING.BackgroundImage = IKONA_GRID_LOOK_ON

        '---------- IKONA GRID SETTING ----------
        IKONA_GRID_LOOK_SET_OFF.MakeTransparent(Color.White)
        IKONA_GRID_LOOK_SET_ON.MakeTransparent(Color.White)
        Panel_GRID_SETTING.BackgroundImage = IKONA_GRID_LOOK_SET_OFF

        '---------- IKONA KVADRATURA ------------
        IKONA_KVADRATURA_OFF.MakeTransparent(Color.White)
        IKONA_KVADRATURA_ON.MakeTransparent(Color.White)
        Panel_KVADRATURA.BackgroundImage = IKONA_KVADRATURA_OFF

        ' IKONA KRESLENIA USECKY
        IKONA_DRAW_LINE_XN.MakeTransparent(Color.White)
        Panel_kreslenie_useka.BackgroundImage = IKONA_DRAW_LINE_XN

        '- LINE XN
        IKONA_DRAW_LINE_XN_OZNAC.MakeTransparent(Color.White)

        '-------------------------------------------
        '---------- IKONY MYSI	--------------------
        '-------------------------------------------

        '---------- IKONA MOUSE ROTACIA -----------
        IKONA_MOUSE_ROTATE.MakeTransparent(Color.White)

        '---------- IKONA MOUSE LEFT CLICK --------
        IKONA_MOUSE_LEFT_CLICK.MakeTransparent(Color.White)

        '---------- IKONA MOUSE MOVE --------------
        IKONA_MOUSE_MOVE.MakeTransparent(Color.White)

        '---------- IKONA MOUSE RIGHT CLICK --------------
        IKONA_MOUSE_RIGHT_CLICK.MakeTransparent(Color.White)

        '-------------------------------------------
        '---------- IKONY SPRITE	--------------------
        '-------------------------------------------

        '---------- IKONA ADD_SPRITE_OFF -----------
        ADD_SPRITE_OFF.MakeTransparent(Color.White)

        '---------- IKONA ADD_SPRITE_ON -----------
        ADD_SPRITE_ON.MakeTransparent(Color.White)
        ' Toggles come as ON/OFF bitmap pairs: both halves are made transparent, and the panel is
        ' given the OFF half.
        Panel_insert_sprite.BackgroundImage = ADD_SPRITE_OFF

        '-------------------------------------------
        '---------- IKONY SPRITE NA PROFIL	--------
        '-------------------------------------------------------

        '---------- IKONA ADD_SPRITE_ON_PROFILE_OFF -----------
        ADD_SPRITE_ON_PROFILE_OFF.MakeTransparent(Color.White)

        '---------- IKONA ADD_SPRITE_ON_PROFILE_ON -----------
        ADD_SPRITE_ON_PROFILE_ON.MakeTransparent(Color.White)

        Panel_sprite_to_profile.BackgroundImage = ADD_SPRITE_ON_PROFILE_OFF

        '---------- IKONA SAVE_SPRITE_OFF -----------
        SAVE_SPRITE_OFF.MakeTransparent(Color.White)

        '---------- IKONA SAVE_SPRITE_ON -----------
        SAVE_SPRITE_ON.MakeTransparent(Color.White)
        Panel_save_sprite.BackgroundImage = SAVE_SPRITE_OFF

        '---------- IKONA SCALE_SPRITE_OFF -----------
        SCALE_ICON_OFF.MakeTransparent(Color.White)

        '---------- IKONA SCALE_SPRITE_ON -----------
        SCALE_ICON_ON.MakeTransparent(Color.White)
        Panel_SCALE.BackgroundImage = SCALE_ICON_OFF


        '-------------------------------------------
        '---------- IKONA KRESLENIA KRUZNICE	--------
        '-------------------------------------------

        ' IKONA KRESLENIA KRUZNICE
        IKONA_DRAW_CIRCLE.MakeTransparent(Color.White)
        Panel_kreslenie_kruznice.BackgroundImage = IKONA_DRAW_CIRCLE

        '- CIRKLE C
        IKONA_DRAW_CIRCLE_OZNAC.MakeTransparent(Color.White)

        '---------- MOUSE MOVE ONLY -------------
        IKONA_MOUSE_MOVE_ONLY.MakeTransparent(Color.White)

        '---------- KLAVESNICOVA IKONA ------------

        IKONA_KEYBOARD_ESC.MakeTransparent(Color.White)
        ' The keyboard icons are only made transparent here; this method puts none of them on a
        ' panel.
        IKONA_KEYBOARD_XY.MakeTransparent(Color.White)
        IKONA_KEYBOARD_BACKSPACE.MakeTransparent(Color.White)
        IKONA_KEYBOARD_DELETE.MakeTransparent(Color.White)
        IKONA_KEYBOARD_C.MakeTransparent(Color.White)

        '---------- IKONA KURZOR SELECT BY CLICK ------------
        IKONA_CURSOR_SELECT_BY_CLICK.MakeTransparent(Color.White)
        Panel_cursor_select.BackgroundImage = IKONA_CURSOR_SELECT_BY_CLICK

        '---------- IKONA KURZOR INSERT_POINT ------------
        IKONA_DRAW_POINT.MakeTransparent(Color.White)
        Panel_insert_point.BackgroundImage = IKONA_DRAW_POINT

        IKONA_DRAW_POINT_NX.MakeTransparent(Color.White)
        IKONA_MOUSE_CURSOR_MAGNET.MakeTransparent(Color.White)

        IKONA_MOUSE_CURSOR_END_POINT_LINE.MakeTransparent(Color.White)

        '---------- IKONA SELECTED_POINT ------------------
        IKONA_SELECTED_POINT.MakeTransparent(Color.White)
        IKONA_SELECTED_LINE.MakeTransparent(Color.White)
        IKONA_SELECTED_C.MakeTransparent(Color.White)

        IKONA_START_POINT_LINE.MakeTransparent(Color.White)
        IKONA_END_POINT_LINE.MakeTransparent(Color.White)
        IKONA_CENTER_LINE_POINT.MakeTransparent(Color.White)
        IKONA_C_CENTER_POINT.MakeTransparent(Color.White)
        NULL_POINT_DETECTED.MakeTransparent(Color.White)
        PLANE_POINT_DETECTED.MakeTransparent(Color.White)
        IKONA_C_CENTER_POINT_ARC.MakeTransparent(Color.White)
        IKONA_C_START_POINT.MakeTransparent(Color.White)
        IKONA_C_END_POINT.MakeTransparent(Color.White)
        IKONA_TWO_C_INTERSECTION_POINT.MakeTransparent(Color.White)
        IKONA_CURSOR_DRAW_POINT.MakeTransparent(Color.White)
        IKONA_CURSOR_DRAW_LINE.MakeTransparent(Color.White)
        IKONA_CURSOR_DRAW_CIRCLE.MakeTransparent(Color.White)

        ' REGULARNY N-UHOLNIK
        DRAW_N_HRAN_ON.MakeTransparent(Color.White)
        DRAW_N_HRAN_OFF.MakeTransparent(Color.White)
        ' Of the regular-polygon pair, only the OFF bitmap goes on Panel_n_uholnik.
        Panel_n_uholnik.BackgroundImage = DRAW_N_HRAN_OFF

        '---------- IKONY ZAMKU ------------------
        IKONA_LOCKED_KEY.MakeTransparent(Color.White)
        IKONA_UNLOCKED_KEY.MakeTransparent(Color.White)

        ' TYPE 1
        DRAW_N_TYPE1_ON.MakeTransparent(Color.White)
        DRAW_N_TYPE1_OFF.MakeTransparent(Color.White)
        ' TYPE 2
        DRAW_N_TYPE2_ON.MakeTransparent(Color.White)
        DRAW_N_TYPE2_OFF.MakeTransparent(Color.White)
        SPLINE_TYPE_A.MakeTransparent(Color.White)
        SPLINE_TYPE_B.MakeTransparent(Color.White)
        SPLINE_TYPE_C.MakeTransparent(Color.White)

        '-------------------------------------------------------
        '------------------- KURZOR KOTVENIA -------------------
        '-------------------------------------------------------
        IKONA_CURSOR_KOTA_ON.MakeTransparent(Color.White)
        IKONA_CURSOR_KOTA_OFF.MakeTransparent(Color.White)
        Panel_KOTA.BackgroundImage = IKONA_CURSOR_KOTA_OFF

        IKONA_ROTACIA_LEFT.MakeTransparent(Color.White)
        IKONA_ROTACIA_RIGHT.MakeTransparent(Color.White)

        IKONA_PRIESECNIK_USECKA.MakeTransparent(Color.White)
        IKONA_PRIESECNIK_USECKA_KRUZNICA.MakeTransparent(Color.White)

        IKONA_CERVENA_KOTVA_BOD.MakeTransparent(Color.White)
        IKONA_CERVENA_KOTVA_PRIAMKA.MakeTransparent(Color.White)
        IKONA_CERVENA_KOTVA_KRUH.MakeTransparent(Color.White)
        IKONA_ADD_ITEM.MakeTransparent(Color.White)

        '------------------------------------------------------
        '------------------- KURZOR CUTTING -------------------
        '------------------------------------------------------
        IKONA_CUTT_DESELECT.MakeTransparent(Color.White)
        Panel_CUTTING.BackgroundImage = IKONA_CUTT_DESELECT
        Panel_POLOTOVAR.BackgroundImage = TOOL_POLOTOVAR
        IKONA_CUTT_SELECT.MakeTransparent(Color.White)
        CURSOR_CUTTING.MakeTransparent(Color.White)

        '-------------------------------------------------------
        '------------------- IKONA RADIUS_TWO_LINES -------------
        '-------------------------------------------------------

        IKONA_RADIUS_TWO_LINES_ON.MakeTransparent(Color.White)
        IKONA_RADIUS_TWO_LINES_OFF.MakeTransparent(Color.White)
        Panel_RADIUS_TWO_LINES.BackgroundImage = IKONA_RADIUS_TWO_LINES_OFF

        '-------------------------------------------------------
        '------------------- IKONA MIROR_ELEMENT -------------
        '-------------------------------------------------------

        IKONA_MIROR_ON.MakeTransparent(Color.White)
        IKONA_MIROR_OFF.MakeTransparent(Color.White)
        Panel_MIRROR.BackgroundImage = IKONA_MIROR_OFF

        '-------------------------------------------------------
        '------------------- IKONA LINEAR_ARRAY -------------
        '-------------------------------------------------------
        IKONA_LINEAR_ARRAY_ON.MakeTransparent(Color.White)
        IKONA_LINEAR_ARRAY_OFF.MakeTransparent(Color.White)
        Panel_LINEAR_ARRAY.BackgroundImage = IKONA_LINEAR_ARRAY_OFF


        '-------------------------------------------------------
        '------------------- IKONA CIRCLE_ARRAY -------------
        '-------------------------------------------------------
        IKONA_CIRCLE_ARRAY_OFF.MakeTransparent(Color.White)
        IKONA_CIRCLE_ARRAY_ON.MakeTransparent(Color.White)
        ' Backward and forward each have a single image, not an ON/OFF pair, so their panels are
        ' set once and the same bitmap serves in every state.
        Panel_KRUHOVE_POLE.BackgroundImage = IKONA_CIRCLE_ARRAY_OFF

        IKONA_BAC.MakeTransparent(Color.White)
        Panel_BACKWARD.BackgroundImage = IKONA_BAC
        IKONA_FOR.MakeTransparent(Color.White)
        Panel_FORWARD.BackgroundImage = IKONA_FOR

        IKONA_HYSTORY_LIST_OFF.MakeTransparent(Color.White)
        IKONA_HYSTORY_LIST_ON.MakeTransparent(Color.White)
        Panel_hystoria_list.BackgroundImage = IKONA_HYSTORY_LIST_OFF
        '' IKONA ZRKADLENIA AB
        IKONA_MIROR1.MakeTransparent(Color.White)
        IKONA_MIROR2.MakeTransparent(Color.White)

        'IKONA LINERNEHO POLA
        IKONA_LINERNE_POLE_RIGHT.MakeTransparent(Color.White)
        ' The linear and circular array direction and cursor icons are prepared here, but this
        ' method assigns none of them to a panel.
        IKONA_LINERNE_POLE_LEFT.MakeTransparent(Color.White)
        IKONA_LINERNE_POLE_CURSOR_1.MakeTransparent(Color.White)
        IKONA_LINERNE_POLE_CURSOR_2.MakeTransparent(Color.White)

        'IKONA KRUHOVEHO POLA

        IKONA_KRUHOVE_POLE_CURSOR_1.MakeTransparent(Color.White)
        IKONA_KRUHOVE_POLE_CURSOR_2.MakeTransparent(Color.White)
        IKONA_KRUHOVE_POLE_RIGHT.MakeTransparent(Color.White)
        IKONA_KRUHOVE_POLE_LEFT.MakeTransparent(Color.White)

        IKONA_VKLADANIE_BODU_XY.MakeTransparent(Color.White)
        IKONA_VKLADANIE_BODU_ABS_ALFA.MakeTransparent(Color.White)


        '---------- IKONA VLOZENIE_ZKOSENIA ------------ 
        IKONA_DRAW_LINE_CHAMFER_LINES_OFF.MakeTransparent(Color.White)
        Panel_zkosit_hrany.BackgroundImage = IKONA_DRAW_LINE_CHAMFER_LINES_OFF

        IKONA_DRAW_LINE_CHAMFER_LINES_ON.MakeTransparent(Color.White)

        ' Each of the seven edge-type icons has a _CHECKED twin. All fourteen are made
        ' transparent, and none is placed on a panel in this method.
        IKONA_ZRAZIT_HRANU_1.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_1_CHECKED.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_2.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_2_CHECKED.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_3.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_3_CHECKED.MakeTransparent(Color.White)

        IKONA_ZRAZIT_HRANU_4.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_4_CHECKED.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_5.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_5_CHECKED.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_6.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_6_CHECKED.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_7.MakeTransparent(Color.White)
        IKONA_ZRAZIT_HRANU_7_CHECKED.MakeTransparent(Color.White)

        KURZOR_ZRAZ_HRANU_STEP1.MakeTransparent(Color.White)
        KURZOR_ZRAZ_HRANU_STEP2.MakeTransparent(Color.White)
        IKONA_ZRAZ_HRANU_PREVRATIT.MakeTransparent(Color.White)
        '----------------------------------
        '---------- IKONA CIRCLE FROM 3 POINTS OR 2 POINTS------------ 
        '-----------------------------------

        DRAW_CIRCLE_THRE_POINTS_ON.MakeTransparent(Color.White)
        DRAW_CIRCLE_THRE_POINTS_OFF.MakeTransparent(Color.White)
        ' Both circle-construction panels, three-point and two-point, start on their OFF image.
        Panel_C_troma_bodmi.BackgroundImage = DRAW_CIRCLE_THRE_POINTS_OFF

        DRAW_CIRCLE_TWO_POINTS_ON.MakeTransparent(Color.White)
        DRAW_CIRCLE_TWO_POINTS_OFF.MakeTransparent(Color.White)
        Panel_C_dvoma_bodmi.BackgroundImage = DRAW_CIRCLE_TWO_POINTS_OFF

        KURZOR_KOTOVANIE.MakeTransparent(Color.White)

        '---------- IKONA DRAW_TEXT ------------
        IKONA_DRAW_TEXT_ON.MakeTransparent(Color.White)
        IKONA_DRAW_TEXT_OFF.MakeTransparent(Color.White)
        Panel_DRAW_TEXT.BackgroundImage = IKONA_DRAW_TEXT_OFF

        ' Kliknute na ikonu ZAPNI // VYPNI !
        ' Zmeni stav globalnej premennej  Magnet_Zapnuty
        ' Zobrazi aktualizaciou Panela .... príslušnú ikonu podla hodnoty Magnet_Zapnuty   
        ' Nastavenie sa applikuje na "KURZOR VKLADANIE BODU"
        IKONA_MAGNET_ON.MakeTransparent(Color.White)
        IKONA_MAGNET_OFF.MakeTransparent(Color.White)
        ' The magnet panel is one of the few toggles whose starting image is the ON one.
        Panel_MAGNET.BackgroundImage = IKONA_MAGNET_ON

        '---------- IKONY ZAOBLENIA PRIAMKY A KRIZNICE ----------------
        IKONA_ZAOBLIT_PRIAMKU_A_KRUZNICU_OFF.MakeTransparent(Color.White)
        IKONA_ZAOBLIT_PRIAMKU_A_KRUZNICU_ON.MakeTransparent(Color.White)
        Panel_ZAOBLIT_PRIAMKA_KRUH.BackgroundImage = IKONA_ZAOBLIT_PRIAMKU_A_KRUZNICU_OFF

        '---------- IKONY KOLMICE NA PRIAMKU ----------------
        IKONA_KOLMICA_NA_PRIAMKU_ON.MakeTransparent(Color.White)
        IKONA_KOLMICA_NA_PRIAMKU_OFF.MakeTransparent(Color.White)
        Panel_KOLMICA_PRIAMKA.BackgroundImage = IKONA_KOLMICA_NA_PRIAMKU_OFF


        '---------- IKONA ACCEPT POINT ------------
        IKONA_ZACHYT_BOD_NOT.MakeTransparent(Color.White)
        IKONA_ZACHYT_BOD_OK.MakeTransparent(Color.White)
        IKONA_ZACHYT_BOD_SELECT.MakeTransparent(Color.White)

        '----------- IKONA CLOSE APPLICATION ------------------------------------------
        IKONA_CLOSE_APPLICATION.MakeTransparent(Color.White)
        ' The three window-control panels get their images here. Their positions are set later in
        ' this method, after the window has been resized.
        Panel_ZATVOR_PROGRAM.BackgroundImage = IKONA_CLOSE_APPLICATION

        '---------- IKONA MINIMIZE APPLICATION ----------------------------------------
        IKONA_MINIMIZE_APPLICATION.MakeTransparent(Color.White)
        Panel_MINIMALIZUJ_PROGRAM.BackgroundImage = IKONA_MINIMIZE_APPLICATION

        '----------- IKONA WINDOWds APPLICATION ------------------------------------------
        IKONA_WINDOWED_APPLICATION.MakeTransparent(Color.White)
        PANEL_WINDOWED_PROGRAM.BackgroundImage = IKONA_WINDOWED_APPLICATION

        '----------- IKONA STROMOVY UZOL ------------------
        IKONA_STROMOVY_UZOL_PLUS.MakeTransparent(Color.White)
        IKONA_STROMOVY_UZOL_MINUS.MakeTransparent(Color.White)

        OK_SMAL.MakeTransparent(Color.White)
        NOT_OK_SMAL.MakeTransparent(Color.White)
        ON_K_SMAL.MakeTransparent(Color.White)
        NOT_ON_K_SMAL.MakeTransparent(Color.White)
        ON_L_SMAL.MakeTransparent(Color.White)
        NOT_ON_L_SMAL.MakeTransparent(Color.White)

        '---------- IKONY ZAOBLIT KRUZNICU A KRUZNICU ----------------
        IKONA_ZAOBLIT_KRUZNICU_A_KRUZNICU_OFF.MakeTransparent(Color.White)
        IKONA_ZAOBLIT_PRIAMKU_A_KRUZNICU_ON.MakeTransparent(Color.White)  'ZATIAL NEMA NAVRH !!!!!!!!!!
        Panel_zaobli_kruh_kruh.BackgroundImage = IKONA_ZAOBLIT_KRUZNICU_A_KRUZNICU_OFF

        TRIANGLE_LEGITIMITY_NOT_OK.MakeTransparent(Color.White)
        TRIANGLE_LEGITIMITY_OK.MakeTransparent(Color.White)
        CIRCLE_CENTER_LEGITIMITY_OK.MakeTransparent(Color.White)
        CIRCLE_CENTER_LEGITIMITY_NOT.MakeTransparent(Color.White)
        LINE_CUT_LEGITIMITY_OK.MakeTransparent(Color.White)
        LINE_CUT_LEGITIMITY_NOT.MakeTransparent(Color.White)
        CIRCLE_CUT_LEGITIMITY_OK.MakeTransparent(Color.White)
        CIRCLE_CUT_LEGITIMITY_NOT.MakeTransparent(Color.White)

        '---------- IKONA MOVE_ICON ------------
        MOVE_ICON_ON.MakeTransparent(Color.White)
        MOVE_ICON_OFF.MakeTransparent(Color.White)
        Panel_move.BackgroundImage = MOVE_ICON_OFF

        '---------- IKONA EKVIDISTANTA ------------
        IKONA_EKVIDISTANTA_ON.MakeTransparent(Color.White)
        IKONA_EKVIDISTANTA_OFF.MakeTransparent(Color.White)
        Panel_EKVIDISTANTA.BackgroundImage = IKONA_EKVIDISTANTA_OFF

        IKONA_SELECT_CIRCLE.MakeTransparent(Color.White)

        '--------- IKONA KURZOR KRESLENIA USECKY  ------------------------------
        IKONA_PP.MakeTransparent(Color.White)
        IKONA_PK.MakeTransparent(Color.White)
        IKONA_KP.MakeTransparent(Color.White)
        IKONA_KK.MakeTransparent(Color.White)
        IKONA_P_END.MakeTransparent(Color.White)
        IKONA_K_END.MakeTransparent(Color.White)
        IKONA_180ST.MakeTransparent(Color.White)
        LEGITIMITA_C_NA_P1_P2_OK.MakeTransparent(Color.White)
        LEGITIMITA_C_NA_P1_P2_NOT_OK.MakeTransparent(Color.White)

        IKONA_REVERSE_LINE_OK.MakeTransparent(Color.White)
        IKONA_REVERSE_LINE_NOT_OK.MakeTransparent(Color.White)
        IKONA_DLZKA_L_OK.MakeTransparent(Color.White)
        IKONA_DLZKA_L_NOT_OK.MakeTransparent(Color.White)
        IKONA_CIRCLE_ANGLE_OK.MakeTransparent(Color.White)
        IKONA_CIRCLE_ANGLE_NOT_OK.MakeTransparent(Color.White)

        EKVIDISTANTA_UZATVORENA_OK.MakeTransparent(Color.White)
        EKVIDISTANTA_UZATVORENA_NOT_OK.MakeTransparent(Color.White)
        EKVIDISTANTA_NEUZATVORENA_OK.MakeTransparent(Color.White)
        EKVIDISTANTA_NEUZATVORENA_NOT_OK.MakeTransparent(Color.White)

        '---------- IKONA EDITOR ------------
        IKONA_EDITOR_ON.MakeTransparent(Color.White)
        IKONA_EDITOR_OFF.MakeTransparent(Color.White)
        Panel_EDITOR.BackgroundImage = IKONA_EDITOR_OFF

        '------------------------------------------------------
        ' IKONY NA NASADENIE PROFILU NA FORMULAR
        '------------------------------------------------------

        IKONA_PROFIL_OFF.MakeTransparent(Color.White)
        IKONA_PROFIL_ON.MakeTransparent(Color.White)
        IKONA_PROFIL_SETTING_OFF.MakeTransparent(Color.White)
        IKONA_PROFIL_SETTING_ON.MakeTransparent(Color.White)
        IKONA_PROFIL_SELECT.MakeTransparent(Color.White)
        IKONA_UZOL.MakeTransparent(Color.White)
        IKONA_NEKONECNY_PROFIL.MakeTransparent(Color.White)
        IKONA_OBYCAJNY_PROFIL.MakeTransparent(Color.White)
        IKONA_SELECT_START_POINT_OF_CIRCLE.MakeTransparent(Color.White)

        IKONA_G02.MakeTransparent(Color.White)
        IKONA_G03.MakeTransparent(Color.White)
        IKONA_G40.MakeTransparent(Color.White)
        IKONA_G41.MakeTransparent(Color.White)
        IKONA_G42.MakeTransparent(Color.White)

        Panel_PROFIL.BackgroundImage = IKONA_PROFIL_OFF

        '------------------------------------------------------
        ' IKONY NA NASTAVENIE ROZSIRENEJ KONFIGURACIE PROFILU
        '------------------------------------------------------

        Panel_PROFIL_SETTING.BackgroundImage = IKONA_PROFIL_SETTING_OFF
        IKONA_SELECT_START_POINT_OF_LINE.MakeTransparent(Color.White)
        IKONA_SELECT_LINE.MakeTransparent(Color.White)
        IKONA_NABEH_VYBEH.MakeTransparent(Color.White)


        '------------------------------------------------------
        ' IKONY NA NULOVY BOD- NUL_BOD 
        '------------------------------------------------------
        IKONA_NULOVY_BOD_ON.MakeTransparent(Color.White)
        IKONA_NULOVY_BOD_OFF.MakeTransparent(Color.White)
        Panel_NUL_BOD.BackgroundImage = IKONA_NULOVY_BOD_OFF


        '------------------------------------------------------
        ' IKONY NA NASTAVENIE PRIJEMCU INFORMACII 
        ' NASTAVENIE NULOVEHO BODU: 
        ' V ZVISLOSTI NA SMERE AKTIVITY PRUDU SA MENI PRIBNB ULOHY MENU
        '------------------------------------------------------

        DEF_NUL_POINT_POCIATOK_ON.MakeTransparent(Color.White)
        DEF_NUL_POINT_SMER_ON.MakeTransparent(Color.White)
        DEF_NUL_POINT_POCIATOK_OFF.MakeTransparent(Color.White)
        DEF_NUL_POINT_SMER_OFF.MakeTransparent(Color.White)

        '------------------------------------------------------
        '---------------------   POSTUP [EDITOR]   ------------
        '------------------------------------------------------
        IKONA_POSTUP_ON.MakeTransparent(Color.White)
        IKONA_POSTUP_OFF.MakeTransparent(Color.White)
        Panel_POSTUP.BackgroundImage = IKONA_POSTUP_OFF

        ' Plain and _ON versions of the six tool bitmaps are both prepared. The four Form_POSTUP
        ' tool panels set below start on the plain ones: drill on TOOL_VR, mill on TOOL_FR, T-mill
        ' on TOOL_FR_T and thread mill on TOOL_FR_ZAV.
        TOOL_VR.MakeTransparent(Color.White)
        TOOL_ZAVITNIK.MakeTransparent(Color.White)
        TOOL_FR.MakeTransparent(Color.White)
        TOOL_FR_T.MakeTransparent(Color.White)
        TOOL_FR_ZAV.MakeTransparent(Color.White)
        TOOL_POLOTOVAR.MakeTransparent(Color.White)

        TOOL_VR_ON.MakeTransparent(Color.White)
        TOOL_ZAVITNIK_ON.MakeTransparent(Color.White)
        TOOL_FR_ON.MakeTransparent(Color.White)
        TOOL_FR_T_ON.MakeTransparent(Color.White)
        TOOL_FR_ZAV_ON.MakeTransparent(Color.White)
        TOOL_POLOTOVAR_ON.MakeTransparent(Color.White)

        Form_POSTUP.Panel_nastroj_vrtak.BackgroundImage = TOOL_VR
        Form_POSTUP.Panel_nastroj_freza.BackgroundImage = TOOL_FR
        Form_POSTUP.Panel_nastroj_T_fr.BackgroundImage = TOOL_FR_T
        Form_POSTUP.Panel_nastroj_FR_ZAV.BackgroundImage = TOOL_FR_ZAV

        POSTUP_NUL_BOD.MakeTransparent(Color.White)

        CHLADENIE_ZIADNE.MakeTransparent(Color.White)
        CHLADENIE_VODA.MakeTransparent(Color.White)
        CHLADENIE_VZDUCH.MakeTransparent(Color.White)
        CHLADENIE_VNUTORNE.MakeTransparent(Color.White)

        OTACKY_PRAVE.MakeTransparent(Color.White)
        OTACKY_LAVE.MakeTransparent(Color.White)

        'VRTANIE IKONKY
        VRTANIE_NAVRTAT_ON_FRAME1.MakeTransparent(Color.White)
        VRTANIE_NAVRTAT_ON_FRAME2.MakeTransparent(Color.White)
        VRTANIE_NAVRTAT_ON_FRAME3.MakeTransparent(Color.White)
        VRTANIE_NAVRTAT_ON_FRAME4.MakeTransparent(Color.White)

        VRTANIE_DEGRES_ON_FRAME1.MakeTransparent(Color.White)
        VRTANIE_DEGRES_ON_FRAME2.MakeTransparent(Color.White)
        VRTANIE_DEGRES_ON_FRAME3.MakeTransparent(Color.White)
        VRTANIE_DEGRES_ON_FRAME4.MakeTransparent(Color.White)
        VRTANIE_DEGRES_ON_FRAME5.MakeTransparent(Color.White)
        VRTANIE_DEGRES_ON_FRAME6.MakeTransparent(Color.White)
        VRTANIE_DEGRES_ON_FRAME7.MakeTransparent(Color.White)
        VRTANIE_DEGRES_ON_FRAME8.MakeTransparent(Color.White)
        VRTANIE_DEGRES_ON_FRAME9.MakeTransparent(Color.White)

        '---------- ZAVITOVANIE ON // OFF ------------
        VRTANIE_THREAD_ON_FRAME1.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME2.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME3.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME4.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME5.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME6.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME7.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME8.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME9.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME10.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME11.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME12.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME13.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME14.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME15.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME16.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME17.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME18.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME19.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME20.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME21.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME22.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME23.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME24.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME25.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME26.MakeTransparent(Color.White)
        VRTANIE_THREAD_ON_FRAME27.MakeTransparent(Color.White)

        '---------- FREZOVANIE ROVINY ON // OFF ------------
        FREZOVANIE_PLANE_ON_MILL1.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL2.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL3.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL4.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL5.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL6.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL7.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL8.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL9.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL10.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL11.MakeTransparent(Color.White)
        FREZOVANIE_PLANE_ON_MILL12.MakeTransparent(Color.White)

        '---------- FREZOVANIE profil ON // OFF ------------
        MILL_ON_PROFIL_FRAME1.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME2.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME3.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME4.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME5.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME6.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME7.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME8.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME9.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME10.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME11.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME12.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME13.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME14.MakeTransparent(Color.White)
        MILL_ON_PROFIL_FRAME15.MakeTransparent(Color.White)

        '---------- FREZOVANIE DRAZKY ON // OFF ------------
        MILL_DRAZKA_ON_FRAME1.MakeTransparent(Color.White)
        MILL_DRAZKA_ON_FRAME2.MakeTransparent(Color.White)
        MILL_DRAZKA_ON_FRAME3.MakeTransparent(Color.White)
        MILL_DRAZKA_ON_FRAME4.MakeTransparent(Color.White)
        MILL_DRAZKA_ON_FRAME5.MakeTransparent(Color.White)
        MILL_DRAZKA_ON_FRAME6.MakeTransparent(Color.White)
        MILL_DRAZKA_ON_FRAME7.MakeTransparent(Color.White)
        MILL_DRAZKA_ON_FRAME8.MakeTransparent(Color.White)
        MILL_DRAZKA_ON_FRAME9.MakeTransparent(Color.White)
        MILL_DRAZKA_ON_FRAME10.MakeTransparent(Color.White)

        '---------- FREZOVANIE DRAZKY WAVE ON // OFF ------------
        MILL_DRAZKA_WAVE_ON_FRAME1.MakeTransparent(Color.White)

        'NAPOVEDA

        POSTUP_NASTROJ_VRTAK.MakeTransparent(Color.White)
        POSTUP_NASTROJ_FR_VAL.MakeTransparent(Color.White)
        POSTUP_NASTROJ_FR_T.MakeTransparent(Color.White)
        POSTUP_NASTROJ_FR_ZAV.MakeTransparent(Color.White)
        POSTUP_NASTROJ_ZAVITNIK.MakeTransparent(Color.White)
        NAPOVEDA_FR_T.MakeTransparent(Color.White)
        NAPOVEDA_FR_ZAV.MakeTransparent(Color.White)
        POSTUP_OPERACIA_NAVRTAT.MakeTransparent(Color.White)
        POSTUP_OPERACIA_DEGRESIVNE_VRTAT.MakeTransparent(Color.White)
        POSTUP_OPERACIA_ZAVITOVAT.MakeTransparent(Color.White)
        POSTUP_OPERACIA_FREZOVAT_ROVINU.MakeTransparent(Color.White)
        POSTUP_OPERACIA_FREZOVAT_PROFIL.MakeTransparent(Color.White)
        POSTUP_OPERACIA_FREZOVAT_DRAZKU.MakeTransparent(Color.White)
        POSTUP_OPERACIA_FREZOVAT_DRAZKU_WAVE.MakeTransparent(Color.White)
        POSTUP_OPERACIA_FREZOVAT_ZAVIT.MakeTransparent(Color.White)
        POSTUP_OPERACIA_FREZOVAT_ZAVIT_SMAL.MakeTransparent(Color.White)
        POSTUP_OPERACIA_FREZOVAT_ZAPICH.MakeTransparent(Color.White)
        POSTUP_OPERACIA_FREZOVAT_ZAPICH_SMAL.MakeTransparent(Color.White)
        POSTUP_OPERACIA_RIADKOVAT_HRANU.MakeTransparent(Color.White)
        POSTUP_OPERACIA_RIADKOVAT_HRANU_SMAL.MakeTransparent(Color.White)
        POSTUP_OPERACIA_RIADKOVAT_ZAOBLENIE.MakeTransparent(Color.White)
        POSTUP_OPERACIA_RIADKOVAT_ZAOBLENIE_SMAL.MakeTransparent(Color.White)
        POSTUP_OPERACIA_PODSTROM.MakeTransparent(Color.White)
        POSTUP_OPERACIA_PODSTROM_ALERT.MakeTransparent(Color.White)
        POSTUP_OPERACIA_STROM.MakeTransparent(Color.White)

        GRAFIKA_VRTAT.MakeTransparent(Color.White)
        GRAFIKA_ZAVITOVAT.MakeTransparent(Color.White)


        'IKONY prepinaci
        POSTUP_UP_ARROW.MakeTransparent(Color.White)
        POSTUP_DOWN_ARROW.MakeTransparent(Color.White)
        POSTUP_DELETE_ITEM.MakeTransparent(Color.White)
        POSTUP_COPY_ITEM.MakeTransparent(Color.White)
        IKONA_MACHINE.MakeTransparent(Color.White)


        'Posunutie stromu polotovaru

        POSTUP_POLOTOVAR_STROM.MakeTransparent(Color.White)
        POSTUP_POLOTOVAR_STROM_ALERT.MakeTransparent(Color.White)

        IKONA_LINES_TWO_LINES.MakeTransparent(Color.White)

        ' IKONA KRESLENIA konfigurace uzatvoreneho / neuzatvoreneho profilu
        PROFIL_UZATVORENY.MakeTransparent(Color.White)
        PROFIL_NEUZATVORENY.MakeTransparent(Color.White)

        ' IKONA LEGITIMITY konfigurace uzatvoreneho / neuzatvoreneho profilu
        LEGITIMITA_PROFILU_NEUZATVORENEHO_OK.MakeTransparent(Color.White)
        LEGITIMITA_PROFILU_NEUZATVORENEHO_NOT_OK.MakeTransparent(Color.White)
        LEGITIMITA_PROFILU_UZATVORENEHO_OK.MakeTransparent(Color.White)
        LEGITIMITA_PROFILU_UZATVORENEHO_NOT_OK.MakeTransparent(Color.White)
        LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_NOT_OK.MakeTransparent(Color.White)
        LEGITIMITA_PROFILU_KOREKCIA_OBLUKOV_OK.MakeTransparent(Color.White)
        LEGITIMITA_PROFILU_POCET_N_NOT_OK.MakeTransparent(Color.White)
        LEGITIMITA_PROFILU_POCET_N_OK.MakeTransparent(Color.White)

        ' ------------------------------
        ' IKONY PARAMETRA ZAPICHU ZAPICH
        ' ------------------------------
        OPERACIA_ZAPICH_VYSKA_TYP_A.MakeTransparent(Color.White)
        OPERACIA_ZAPICH_VYSKA_TYP_B.MakeTransparent(Color.White)
        OPERACIA_ZAPICH_VYSKA_TYP_C.MakeTransparent(Color.White)

        '-----------------------------------
        '---- IKONA TLACITKA OK MOUSE * ON // OFF ---
        '-----------------------------------
        IKONA_OK_BUTTON_MOUSE_ON.MakeTransparent(Color.White)
        IKONA_OK_BUTTON_MOUSE_OUT.MakeTransparent(Color.White)

        IKONA_KOTA_SEARCHED_POINT.MakeTransparent(Color.White)

        'neviem ci toto je vyhonujuce riesenie ... ale zatial z casovych dovodov   
        Application.CurrentCulture = New System.Globalization.CultureInfo("EN-US")

        ' Both circle-drawing phase flags start False.
        FAZA_KRESLENIA_KRUZNICE(0) = False
        FAZA_KRESLENIA_KRUZNICE(1) = False
        ' Every FAZA field set in this method starts at -1, and the matching global flags
        ' ZRAZENIE_HRANY, ZAOBLENIE_HRANY_P_K and ZAOBLENIE_HRANY_K_K start False.
        ZRKADLENIE_PRVKOV_UDALOST.FAZA = -1
        ZRKADLENIE_PRVKOV_UDALOST.OSA_ZRKADLENIA = Nothing
        ' ReDim Preserve to upper bound -1 leaves a real array with zero elements rather than
        ' Nothing, so UBound returns -1 and Length returns 0 without a null check. The usual
        ' append, ReDim Preserve a(UBound(a) + 1), then puts the first item at index 0.
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_BODY_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_PRIAMKY_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_KRUZNICE_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA(-1)

        ZRAZENIE_HRANY = False ' globalna premenn' udalosti zrazovanie hran
        ZRAZENIE_HRANY_UDALOST.FAZA = -1
        ZRAZENIE_HRANY_UDALOST.P1_VSTUP = Nothing
        ZRAZENIE_HRANY_UDALOST.P2_VSTUP = Nothing
        ZRAZENIE_HRANY_UDALOST.P1_VYSTUP = Nothing
        ZRAZENIE_HRANY_UDALOST.P2_VYSTUP = Nothing
        ZRAZENIE_HRANY_UDALOST.REALNE = False
        ZRAZENIE_HRANY_UDALOST.UHOL = 0
        ZRAZENIE_HRANY_UDALOST.VELKOST = 0
        ' The edge type starts at 1, while the size and angle above start at 0.
        ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 1

        ZAOBLENIE_HRANY_P_K = False ' globalna premenn' udalosti zaoblenie hran
        ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = -1
        ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.P1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.C1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.C_VYSTUP = Nothing

        ZAOBLENIE_HRANY_P_K_UDALOST.VELKOST = 0

        ZAOBLENIE_HRANY_K_K = False ' globalna premenn' udalosti zaoblenie hran
        ZAOBLENIE_HRANY_K_K_UDALOST.FAZA = -1
        ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C2_VYSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C_VYSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.VELKOST = 0

        ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD = Nothing
        ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD = Nothing
        ' The window is made borderless and sized to the screen's working area instead of being
        ' maximized. It covers the screen from the top-left corner, and the three panels placed
        ' below take the place of the title-bar buttons. The designed window is kept for the
        ' windowed button.
        DEFAULT_FORM_LOCATION = Me.Location
        DEFAULT_FORM_SIZE = Me.Size
        ' WorkingArea excludes the taskbar and docked toolbars, so the window fills the screen
        ' without covering them. Only the primary screen is measured, whichever screen the form
        ' opened on.
        ROZLISENIE_OBRAZOVKY_X = Screen.PrimaryScreen.WorkingArea.Width
        ROZLISENIE_OBRAZOVKY_Y = Screen.PrimaryScreen.WorkingArea.Height
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Location = New Point(0, 0)
        Me.Size = New Size(ROZLISENIE_OBRAZOVKY_X, ROZLISENIE_OBRAZOVKY_Y)
        ' The buttons sit 40 px apart, counted from the right edge, and 10 px from the top. With a
        ' working area 1920 px wide, close lands at x = 1880, windowed at 1840 and minimize at
        ' 1800.
        Panel_ZATVOR_PROGRAM.Location = New Point(ROZLISENIE_OBRAZOVKY_X - (1 * 40), 10)
        PANEL_WINDOWED_PROGRAM.Location = New Point(ROZLISENIE_OBRAZOVKY_X - (2 * 40), 10)
        Panel_MINIMALIZUJ_PROGRAM.Location = New Point(ROZLISENIE_OBRAZOVKY_X - (3 * 40), 10)
        ' Panel1 spans the full width and starts ODSADENIE_OD_FORMULARA down. Its height leaves
        ' 200 px plus STAVOVY_RIADOK_VYSKA free: a 1040 px working area and a status height of 20
        ' give 1040 - 200 - 20 = 820.
        Panel1.Location = New Point(0, ODSADENIE_OD_FORMULARA)
        Panel1.Width = Me.Size.Width
        Panel1.Height = ROZLISENIE_OBRAZOVKY_Y - 200 - STAVOVY_RIADOK_VYSKA
        ' The status line sits 20 px above the bottom of the working area and 20 px in from the
        ' left.
        Stavovy_riadok.Location = New Point(20, ROZLISENIE_OBRAZOVKY_Y - 20)
        Stavovy_riadok.Text = "halo !!!"

        ULOZ_SUBOR_PROCEDURA = False 'zisti ne je aktivny zapis files proceduara...
        ' Seeds Rnd once, so the IDs of GENEROVANE_NAHODNE_OSEMIESTNE_CISLO differ from one start
        ' to the next.
        Randomize()
        PRES = 12
        ' The background is white and antialiasing is on. SMOT and ANTIALIAS are set together and
        ' agree with the AA icon placed on Panel_ANTIALIAS earlier.
        FARBA_POZADIA = Color.White
        SMOT = SmoothingMode.AntiAlias
        ANTIALIAS = True

        formular_aktivny = False
        formular_aktivny_x_y_alfa_prepinac = True
        formular_aktivny_akceptovat_rotaciu_skice = False
        MYS.X = 0
        MYS.Y = 0
        MYS.X_POSLEDNY_PANEL = 0
        MYS.Y_POSLEDNY_PANEL = 0

        MYS.X_POSLEDNY_POS_BOD0 = 0
        MYS.Y_POSLEDNY_POS_BOD0 = 0

        ' At start no mouse button counts as pressed and none of the POSUVAM_ drag modes is
        ' active.
        MYS.PRAVE_TLACITKO_STLAC = False
        MYS.LAVE_TLACITKO_STLAC = False
        MYS.POSUVAM_KRESLENIE_PRIAMKA = False
        MYS.POSUVAM_KRESLENIE_KRUZNICA = False
        MYS.POSUVAM_KRESLENIE_BODU = False
        MYS.POSUVAM_ZRKADLENIE = False
        MYS.POSUVAM_LINEARNE_POLE = False
        MYS.POSUVAM_ZAOBLENIE_KRUH_PRIAMKA = False
        SELEKTOVANIE_KLAVESNICA_CONTROL_CTRL = False ' Premenn' na detekciu klavesnicovych udalosti "CONTROL"

        ' Like the operation arrays above, this list and the insertion and selection lists below
        ' start empty, with upper bound -1, rather than Nothing.
        ReDim Preserve priesecnik_vlozenie(-1)
        formular_vloz_priesecnik = False
        formular_vloz_priesecnik_body_alebo_ostrihat = False
        priesecnik_farba = Color.Red
        priesecnik_popis = "priesecnik01"

        formular_aktivny_vloz_usecka = False

        USECKA_HRUBKA = 1
        USECKA_TYP_CIARY = DashStyle.Solid
        formular_vlozenie_kruhu_do_bodu = False
        farba_kruznice_pre_vlozenie = Color.Black
        ReDim Preserve kruznice_vlozenie(-1)

        formular_vlozenie_ekvidistanty_usecky = False
        ReDim Preserve ekvidistanta_vybrane_usecky(-1)
        ekvidistanta_usecky_odsadenie = 25
        ekvidistanta_tc = DashStyle.Solid
        farba_ekvidistanty_usecky_pre_vlozenie = Color.Yellow
        ekvidistanta_usecky_hrubka_ciary = 1
        ekvidistanta_usecky_nazov = "ekvidistanta_usecky01"

        formular_vlozenie_radiusu_medzi_usecky = False
        farba_upravenych_prkov_radius_medzi_useckami = Color.Red
        hrubka_ciar_upravenych_prvkov_radius_medzi_useckami = 3
        typ_ciary_upravenych_prvkov_radius_medzi_useckami = DashStyle.Solid
        nazov_upravenych_prvkov_radius_medzi_useckami = "zaoblene usecky001"
        velkost_zaoblenia_prvkov_radius_medzi_useckami = 10

        ReDim Preserve ZAOBLENE_ROHY_MEDZI_PRIAMKAMI(-1)
        vlozenie_radiusu_iba3_uzavrete_prvky = False

        selektovanie_useciek_formular = False
        selektovanie_useciek_farba = Color.LimeGreen
        selektovanie_useciek_typ_ciary = DashStyle.Dot
        selektovanie_useciek_hrubka_ciary = 2
        ReDim Preserve selektovanie_useciek_USECKY(-1)

        ' The plain selection set and the Ctrl selection set each get three empty lists, one per
        ' element kind (points, lines, circles), so both start with nothing selected.
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.BOD(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.PRIAMKA(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU.KRUZNICA(-1)

        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL.BOD(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL.PRIAMKA(-1)
        ReDim Preserve SELEKTOVANE_PRVKY_SELEKTOVANIE_MYSOU_CTRL.KRUZNICA(-1)

        LINEARNE_POLE_UDALOST.FAZA = -1
        ' The two direction flags are set as opposites, A to B True and B to A False, and the
        ' circular array below gets the same pair.
        LINEARNE_POLE_UDALOST.SMER_A_DO_B = True
        LINEARNE_POLE_UDALOST.SMER_B_DO_A = False
        LINEARNE_POLE_UDALOST.ROZSTUP_PRVKOV = 20
        LINEARNE_POLE_UDALOST.POCET_OPAKOVANI = 2
        LINEARNE_POLE_UDALOST.SMEROVY_VEKTOR_DEFINOVANY = False
        ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_BODY_LINEARNEHO_POLA(-1)
        ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_PRIAMKY_LINEARNEHO_POLA(-1)
        ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_KRUZNICE_LINEARNEHO_POLA(-1)
        ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(-1)
        ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(-1)
        ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(-1)

        ' The circular array takes the linear array's spacing 20 and repetition count 2, with
        ' KRUZNICA_DEFINOVANA False in place of SMEROVY_VEKTOR_DEFINOVANY.
        KRUHOVE_POLE_UDALOST.FAZA = -1
        KRUHOVE_POLE_UDALOST.KRUZNICA_DEFINOVANA = False
        KRUHOVE_POLE_UDALOST.SMER_A_DO_B = True
        KRUHOVE_POLE_UDALOST.SMER_B_DO_A = False
        KRUHOVE_POLE_UDALOST.ROZSTUP_PRVKOV = 20
        KRUHOVE_POLE_UDALOST.POCET_OPAKOVANI = 2
        ReDim Preserve KRUHOVE_POLE_UDALOST.VSTUPNE_BODY_KRUHOVEHO_POLA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VSTUPNE_PRIAMKY_KRUHOVEHO_POLA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VSTUPNE_KRUZNICE_KRUHOVEHO_POLA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_BOD(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_PRIAMKA(-1)
        ReDim Preserve KRUHOVE_POLE_UDALOST.VYSLEDOK_KRUHOVEHO_POLA_KRUZNICA(-1)

        ' Cela premenna typu struckura klavesnicovej musi byt prestavena na false ako zaciatocná hodnota => Ze nieje vyvedena
        ' Nasledne je nastavená na TRUE Na VERIFIKÁTOR v podprograme pri vykreslení na ObrazokJa
        ZAOBLENIE_PRIAMKA_K_VYBRANE_ZAOBLENIE_V_LIST_BOXE.VERIFIKATOR = False


        ' Computed only after Panel1 has been resized to the screen, so S is the centre of the
        ' enlarged panel: a 1920 x 820 panel gives S = (960, 410). Above the resize, S would be
        ' centred on the designer size instead.
        S.X = Panel1.Width / 2
        S.Y = Panel1.Height / 2

        ' Views 0 to 2 are written, so POHLAD must have at least three elements. Each view starts
        ' unshifted at scale 0.15 and differs only in its Popis.
        POHLAD(0).X = 0
        POHLAD(0).Y = 0
        POHLAD(0).X_Posun = 0
        POHLAD(0).Y_Posun = 0
        POHLAD(0).Popis = "POHLAD01"
        POHLAD(0).Mierka = 0.15
        POHLAD(1).X = 0
        POHLAD(1).Y = 0
        POHLAD(1).X_Posun = 0
        POHLAD(1).Y_Posun = 0
        POHLAD(1).Popis = "POHLAD02"
        POHLAD(1).Mierka = 0.15
        POHLAD(2).X = 0
        POHLAD(2).Y = 0
        POHLAD(2).X_Posun = 0
        POHLAD(2).Y_Posun = 0
        POHLAD(2).Popis = "POHLAD03"
        POHLAD(2).Mierka = 0.15

        'zalozna referencia
        GRID_STVOREC_1M.X1 = -500
        GRID_STVOREC_1M.Y1 = 500
        GRID_STVOREC_1M.X2 = 500
        GRID_STVOREC_1M.Y2 = 500
        GRID_STVOREC_1M.X3 = 500
        GRID_STVOREC_1M.Y3 = -500
        GRID_STVOREC_1M.X4 = -500
        GRID_STVOREC_1M.Y4 = -500

        ' The insertion point starts at the origin with angle 0, scale 1 and no shift, in black.
        BOD_VLOZENIE.X = 0
        BOD_VLOZENIE.Y = 0
        BOD_VLOZENIE.Uhol = 0
        BOD_VLOZENIE.Popis = "NOVY_BOD"
        BOD_VLOZENIE.FARBA = Color.Black
        BOD_VLOZENIE.X_Posun = 0
        BOD_VLOZENIE.Y_Posun = 0
        BOD_VLOZENIE.Mierka = 1


        ' Language settings are applied only after all the setup above has run. NASTAVENIA_LANG(0)
        ' must exist, or this line throws IndexOutOfRangeException.
        NASTAVENIA_LANG = PRECITAJ_NASTAVENIA_FORMULARU("frm_lang")
        PREKLAD(NASTAVENIA_LANG(0).RETAZEC)
        ' The default file is loaded after the switch to en-US, so any culture-aware number
        ' parsing it does follows en-US rules.
        NACITAJ_DEAULT_FILE()
        ' The first history entry, labelled "Nový projekt", is made only after the default file
        ' has been loaded.
        PROCEDURA_VYTVOR_HYSTORIU("Nový projekt")
        ' The status line is refreshed last, after every value above has been set.
        AKTUALIZUJ_STAVOVY_RIADOK()


    End Sub

    ''' <summary>
    ''' The program's art is missing. Every Bitmap or Image field of Form1 that is still Nothing gets
    ''' a blank placeholder of one plain colour, not white, because Form1_Load makes white
    ''' transparent. Its size is the one VELKOST_NAHRADNEJ_IKONY gives.
    ''' </summary>
    Public Sub ZAVED_NAHRADNE_IKONY()
        ' GetFields() with no binding flags returns only public fields, instance and shared alike,
        ' so private and Friend fields are never visited.
        For Each POLE In GetType(Form1).GetFields()
            ' IsAssignableFrom accepts fields typed Image or any subclass such as Bitmap. The
            ' Nothing test leaves every field that already holds an image untouched, so a second
            ' call replaces nothing.
            If GetType(Image).IsAssignableFrom(POLE.FieldType) AndAlso POLE.GetValue(Me) Is Nothing Then
                ' The size is chosen from the field name. For example, "IKONA_KOS" gives 24 x 24,
                ' and "VRTANIE_THREAD_ON_FRAME5", which matches no pattern, gives 32 x 32.
                Dim ROZMER As Size = VELKOST_NAHRADNEJ_IKONY(POLE.Name)
                ' A new Bitmap is 32-bit ARGB with every pixel zero, that is, fully transparent.
                ' Without the Clear below it would draw as nothing.
                Dim OBR As New Bitmap(ROZMER.Width, ROZMER.Height)
                Using g As Graphics = Graphics.FromImage(OBR)
                    ' Clear paints every pixel opaque LightSteelBlue. The Using block disposes the
                    ' Graphics but not the bitmap, which the field keeps.
                    g.Clear(Color.LightSteelBlue)
                End Using
                ' SetValue writes to this form instance through reflection, and from here on the
                ' field holds the only reference to the new bitmap.
                POLE.SetValue(Me, OBR)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The size of the panel, list row or DrawImage call that shows the image; 32 x 32 where
    ''' nothing else is implied. ULOZ_SUBOR_BITMAPA and BMP2 are the work surfaces of the file
    ''' preview, the size of Form_OpenFile.Panel1.
    ''' </summary>
    Function VELKOST_NAHRADNEJ_IKONY(ByVal NAZOV As String) As Size
        ' Select Case True runs the first Case whose condition is True and skips the rest, so
        ' exact names and narrow patterns must stay above the broad ones. In a Like pattern, *
        ' matches any run of characters including none, and ? matches exactly one.
        Select Case True
            Case NAZOV = "ULOZ_SUBOR_BITMAPA", NAZOV = "BMP2"
                Return New Size(300, 300)
            Case NAZOV = "LOGO_GARLATIX"
                Return New Size(180, 24)
            ' Nine IKONA_ names with a two-letter suffix get 50 x 32 each.
            Case NAZOV = "IKONA_CZ", NAZOV = "IKONA_DE", NAZOV = "IKONA_EN", NAZOV = "IKONA_FR", NAZOV = "IKONA_IT", NAZOV = "IKONA_PL", NAZOV = "IKONA_RU", NAZOV = "IKONA_SK", NAZOV = "IKONA_SP"
                Return New Size(50, 32)
            ' Tested before the general POSTUP_* case, so POSTUP_UP_ARROW, POSTUP_DOWN_ARROW,
            ' POSTUP_DELETE_ITEM and POSTUP_COPY_ITEM get 17 x 29 instead of 16 x 16.
            Case NAZOV Like "POSTUP_*_ARROW", NAZOV Like "POSTUP_*_ITEM"
                Return New Size(17, 29)
            Case NAZOV = "IKONA_KOS"
                Return New Size(24, 24)
            Case NAZOV = "IKONA_LINES_TWO_LINES"
                Return New Size(64, 64)
            Case NAZOV = "IKONA_MACHINE"
                Return New Size(128, 64)
            Case NAZOV = "IKONA_NABEH_VYBEH"
                Return New Size(55, 32)
            ' Matches NAPOVEDA_FR_T and NAPOVEDA_FR_ZAV.
            Case NAZOV Like "NAPOVEDA_FR_*"
                Return New Size(70, 110)
            ' ? stands for exactly one character, so TYP_A, TYP_B and TYP_C match, but a longer
            ' suffix would not.
            Case NAZOV Like "OPERACIA_ZAPICH_VYSKA_TYP_?"
                Return New Size(80, 160)
            ' The * may match nothing, so both PROFIL_UZATVORENY and PROFIL_NEUZATVORENY land
            ' here.
            Case NAZOV Like "PROFIL_*UZATVORENY"
                Return New Size(26, 15)
            ' Covers all eight LEGITIMITA_PROFILU_ fields, OK and NOT_OK alike.
            ' LEGITIMITA_C_NA_P1_P2_OK does not match and falls through to 32 x 32.
            Case NAZOV Like "LEGITIMITA_PROFILU_*"
                Return New Size(15, 15)
            ' These four exact names must precede POSTUP_*: here they get 32 x 32, while their
            ' _SMAL counterparts fall to the next case and get 16 x 16.
            Case NAZOV = "POSTUP_OPERACIA_FREZOVAT_ZAPICH", NAZOV = "POSTUP_OPERACIA_FREZOVAT_ZAVIT", NAZOV = "POSTUP_OPERACIA_RIADKOVAT_HRANU", NAZOV = "POSTUP_OPERACIA_RIADKOVAT_ZAOBLENIE"
                Return New Size(32, 32)
            ' A broad 16 x 16 group of prefix and suffix patterns. IKONA_C_*_POINT* covers
            ' IKONA_C_CENTER_POINT, IKONA_C_CENTER_POINT_ARC, IKONA_C_START_POINT and
            ' IKONA_C_END_POINT. IKONA_CENTER_LINE_POINT has no underscore after the C, so it
            ' needs its own exact test. *_POINT_DETECTED takes NULL_ and PLANE_.
            Case NAZOV Like "POSTUP_*", NAZOV Like "CHLADENIE_*", NAZOV Like "OTACKY_*", NAZOV Like "IKONA_SELECTED_*", NAZOV Like "IKONA_PRIESECNIK_USECKA*", NAZOV Like "*_POINT_DETECTED",
                 NAZOV Like "IKONA_C_*_POINT*", NAZOV = "IKONA_START_POINT_LINE", NAZOV = "IKONA_END_POINT_LINE", NAZOV = "IKONA_CENTER_LINE_POINT", NAZOV = "IKONA_TWO_C_INTERSECTION_POINT"
                Return New Size(16, 16)
            ' Reached only by names no earlier case took. OK_SMAL, NOT_ON_L_SMAL,
            ' TRIANGLE_LEGITIMITY_OK and IKONA_NEKONECNY_PROFIL get 13 x 13. IKONA_PROFIL_OFF does
            ' not end in _PROFIL, so it gets 32 x 32.
            Case NAZOV Like "*_SMAL", NAZOV Like "*_LEGITIMITY_*", NAZOV Like "IKONA_*_PROFIL"
                Return New Size(13, 13)
        End Select
        ' Any name no Case accepts, such as IKONA_G02 or COMPUTER_ID, gets 32 x 32.
        Return New Size(32, 32)
    End Function

End Class
