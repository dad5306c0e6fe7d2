Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every interface text for one language from the given language file and applies it in a
    ''' fixed order of sections. Each section looks up one record, splits it into fields, and
    ''' assigns fields 1, 2, 3 and so on by position to controls or to PREKLAD_ variables. Nothing
    ''' here catches an exception. A missing file, a section index outside the records or a record
    ''' with too few fields ends the method at that point. Sections handled before the failure
    ''' already show the new language, and every later section keeps its previous texts.
    ''' </summary>
    Sub PREKLAD_ZO_SUBORU(ByVal JAZYKOVY_SUBOR As String)

        ' The language folder is resolved from the folder the executable started from, not from
        ' the current directory. JAZYKOVY_SUBOR is appended as the last part of the path, below
        ' SILEXDATA and LANG.
        Dim cesta_k_suboru As String = Application.StartupPath & IO.Path.DirectorySeparatorChar & "SILEXDATA" & IO.Path.DirectorySeparatorChar & "LANG" & IO.Path.DirectorySeparatorChar & IO.Path.DirectorySeparatorChar & JAZYKOVY_SUBOR

        ' If the file does not exist this call throws before any control or variable has been
        ' changed, so the previous language stays complete.
        Dim citaj_adresar As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(cesta_k_suboru)

        ' The whole file is split only at semicolons, not at line breaks, so one record can span
        ' several lines. A ";" typed inside any text starts a new record and shifts everything
        ' after it. Split keeps empty pieces, so "x;y;" gives three elements "x", "y" and "". A
        ' line break written after a semicolon stays at the start of the next element.
        Dim riadok() As String = Split(citaj_adresar.ReadToEnd, ";")

        Dim NAZOV_FORMULARU As String

        '-----------------------------------HLAVNY FORMULAR--------------------------------------------
        NAZOV_FORMULARU = "[HLAVNY_FORMULAR]"
        ' The value returned here is used as an index into riadok without any check. If it lies
        ' outside the array, the next line throws IndexOutOfRangeException and no later section is
        ' loaded. The same variable is reused by every section below.
        Dim cislo_riadku As Integer = HR(riadok, NAZOV_FORMULARU)
        ' Element 0 is never read, here or in any later section; the texts are numbered from 1.
        ' Fields are taken strictly by position, so inserting a text in the middle of a record in
        ' the language file moves every later text onto the wrong control. This section reads up
        ' to index 5, so the array needs at least 6 elements.
        Dim Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        ' The same five texts go both onto the group boxes and, below, into the
        ' PREKLAD_HLAVNY_FORMULAR_ variables. Changing one index means changing it in both places.
        GroupBox_subor.Text = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(1)
        GroupBox_pohlad.Text = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(2)
        GroupBox_objekty.Text = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(3)
        GroupBox_operacie.Text = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(4)
        GroupBox_cnc.Text = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(5)

        ' These repeat indices 1 to 5 above, one to one. If the two lists are kept in step, the
        ' variables hold exactly what the group boxes show.
        PREKLAD_HLAVNY_FORMULAR_SUBOR = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(1)
        PREKLAD_HLAVNY_FORMULAR_POHLAD = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(2)
        PREKLAD_HLAVNY_FORMULAR_OBJEKTY = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(3)
        PREKLAD_HLAVNY_FORMULAR_OPERACIE = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(4)
        PREKLAD_HLAVNY_FORMULAR_CNC = Null_Subor_Zobraz_Upravy_Objekty_operacie_CNC_text(5)

        '------------------------------------------SKICA INSTRUKCIE-------------------------------------

        NAZOV_FORMULARU = "[SKICA]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 8, so the record must yield at least 9 elements.
        Dim spravy_instrukscia_skica As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ROTOVANIE_SKICE_PODRZANIM_PRAVEHO_TLAC_A_OTACANIM_KOLIESKA = spravy_instrukscia_skica(1)
        PREKLAD_POSUVANIE_SKICE_PODRZANIM_PRAVEHO_TLAC_A_POHYBOM_MYSI = spravy_instrukscia_skica(2)
        PREKLAD_ESC_ZRUS_INSTRUKCIU = spravy_instrukscia_skica(3)
        PREKLAD_KROK_SPAT = spravy_instrukscia_skica(4)
        PREKLAD_POTVRD_INSTRUKCIU = spravy_instrukscia_skica(5)

        PREKLAD_SKICA_BOD = spravy_instrukscia_skica(6)
        PREKLAD_SKICA_USECKA = spravy_instrukscia_skica(7)
        PREKLAD_SKICA_OBLUK = spravy_instrukscia_skica(8)

        '-----------------------------------------KRESLENIE CIARY----------------------------------------

        NAZOV_FORMULARU = "[KRESLENIE_CIARY]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Needs at least 5 elements; indices 1 to 4 are read.
        Dim spravy_instrukscia_kresliace_usecka As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_KRESLENIE_USECKY_PRIDANIE_BODU = spravy_instrukscia_kresliace_usecka(1)
        PREKLAD_KRESLENIE_USECKY_UKONCENIE_USECKY = spravy_instrukscia_kresliace_usecka(2)
        PREKLAD_KRESLENIE_USECKY_KRESLENIE = spravy_instrukscia_kresliace_usecka(3)
        PREKLAD_KRESLENIE_USECKY_KRESLENIE_UKONCENIE_INSTRUKCIE = spravy_instrukscia_kresliace_usecka(4)

        '------------------------------------------ULOZ SUBOR--------------------------------------------

        NAZOV_FORMULARU = "[ULOZ_SUBOR]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Only index 1 is read, so 2 elements are enough.
        Dim ulozenie_suboru_okno_save_dialogu As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ULOZ_SUBOR_DIALOG = ulozenie_suboru_okno_save_dialogu(1)


        '----------------------------------------OTVOR SUBOR-------------------------------------------------

        NAZOV_FORMULARU = "[OTVOR_SUBOR_FORMULAR]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Needs at least 9 elements; indices 1 to 8 are read.
        Dim Settings_subory_GUI_form As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")


        ' Unlike most sections, this one writes directly to the controls of Form_OpenFile. Only
        ' field 3 goes into a variable on that form instead of a control.
        Form_OpenFile.Text = Settings_subory_GUI_form(1)
        Form_OpenFile.Button_set_directory.Text = Settings_subory_GUI_form(2)
        Form_OpenFile.PREKLAD_TEXT_NAHLAD = Settings_subory_GUI_form(3)

        ' In this record the cancel text comes before the accept text. Other records, for example
        ' [OBRABACI_POSTUP] and [NASTROJ_VRTAK], put OK first. The order of these button texts has
        ' to be taken from each section itself, not copied from a neighbouring one.
        Form_OpenFile.Button_cancel.Text = Settings_subory_GUI_form(4)
        Form_OpenFile.Button_accept.Text = Settings_subory_GUI_form(5)

        Form_OpenFile.Label_points.Text = Settings_subory_GUI_form(6)
        Form_OpenFile.Label_lines.Text = Settings_subory_GUI_form(7)
        Form_OpenFile.Label_circles.Text = Settings_subory_GUI_form(8)

        '--------------------------------------------------NASTAVENIE CIARY-------------------------------------

        NAZOV_FORMULARU = "[NASTAVENIE_CIARY]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Needs at least 8 elements; indices 1 to 7 are read.
        Dim Settings_ciara_GUI_form As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_TYP_CIARY = Settings_ciara_GUI_form(1)
        PREKLAD_TYP_CIARY_LABEL_NAZOV = Settings_ciara_GUI_form(2)
        PREKLAD_TYP_CIARY_LABEL_FARBA = Settings_ciara_GUI_form(3)
        PREKLAD_TYP_CIARY_LABEL_TYP_CIARY = Settings_ciara_GUI_form(4)
        PREKLAD_TYP_CIARY_LABEL_HRUBKA_CIARY = Settings_ciara_GUI_form(5)
        PREKLAD_TYP_CIARY_BUTTON_ZRUSIT = Settings_ciara_GUI_form(6)
        PREKLAD_TYP_CIARY_BUTTON_OK = Settings_ciara_GUI_form(7)

        '-------------------------------------------NOVY POHLAD-------------------------------------------------

        NAZOV_FORMULARU = "[NOVY_POHLAD]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Needs at least 7 elements; indices 1 to 6 are read.
        Dim Novy_pohlad_GUI_form As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NOVY_POHLAD = Novy_pohlad_GUI_form(1)
        PREKLAD_NOVY_POHLAD_LABEL_NAZOV = Novy_pohlad_GUI_form(2)
        PREKLAD_NOVY_POHLAD_TEXT_BOX_DEFAULT_STRING = Novy_pohlad_GUI_form(3)
        PREKLAD_NOVY_POHLAD_BUTTON_ZRUSIT = Novy_pohlad_GUI_form(4)
        PREKLAD_NOVY_POHLAD_BUTTON_POTVRDIT = Novy_pohlad_GUI_form(5)
        PREKLAD_NOVY_POHLAD_MSG_UZ_EXISTUJE = Novy_pohlad_GUI_form(6)

        '-----------------------------------------------KRUZNICA INSTRUKCIE----------------------------

        NAZOV_FORMULARU = "[KRESLENIE_KRUZNICE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Needs at least 9 elements; indices 1 to 8 are read.
        Dim spravy_instrukscia_kresliace_kruznica As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_KRESLENIE_K_DEFINUJ_STRED = spravy_instrukscia_kresliace_kruznica(1)
        PREKLAD_KRESLENIE_K_DEFINUJ_START_UHOL_MOUSE_MOVE = spravy_instrukscia_kresliace_kruznica(2)
        PREKLAD_KRESLENIE_K_DEFINUJ_POLOMER_LEFT_CLICK = spravy_instrukscia_kresliace_kruznica(3)
        PREKLAD_KRESLENIE_K_DEFINUJ_ROZSTUPOVY_UHOL_MOUSE_MOVE = spravy_instrukscia_kresliace_kruznica(4)
        PREKLAD_KRESLENIE_K_VLOZI_KRUZNICU = spravy_instrukscia_kresliace_kruznica(5)
        PREKLAD_KRESLENIE_K_VLOZIT_KRUZNICU = spravy_instrukscia_kresliace_kruznica(6)
        PREKLAD_KRESLENIE_K_NELEGITIMNY_OBLUK = spravy_instrukscia_kresliace_kruznica(7)
        PREKLAD_KRESLENIE_K_ZRUS_INSTRUKCIU = spravy_instrukscia_kresliace_kruznica(8)

        '--------------------------------------------------NASTAVENIE KRUZNICE-------------------------------------

        NAZOV_FORMULARU = "[KRUZNICA_SETTING]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 12, so at least 13 elements.
        Dim Kruznica_GUI_form As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_KRUZNICA_SETTING_LABEL_NAZOV = Kruznica_GUI_form(1)
        PREKLAD_KRUZNICA_SETTING_GROUPBOX_STRED_KRUZNICE = Kruznica_GUI_form(2)
        PREKLAD_KRUZNICA_SETTING_LABEL_POLOMER = Kruznica_GUI_form(3)
        PREKLAD_KRUZNICA_SETTING_LABEL_STARTOVACI_UHOL = Kruznica_GUI_form(4)
        PREKLAD_KRUZNICA_SETTING_LABEL_ROZSTUPOVY_UHOL = Kruznica_GUI_form(5)
        PREKLAD_KRUZNICA_SETTING_LABEL_FARBA = Kruznica_GUI_form(6)
        PREKLAD_KRUZNICA_SETTING_LABEL_TYP_CIARY = Kruznica_GUI_form(7)
        PREKLAD_KRUZNICA_SETTING_LABEL_HRUBKA_CIARY = Kruznica_GUI_form(8)
        PREKLAD_KRUZNICA_SETTING_LABEL_KOTVA = Kruznica_GUI_form(9)
        PREKLAD_KRUZNICA_SETTING_LABEL_DLZKA_OBLUKU = Kruznica_GUI_form(10)
        PREKLAD_KRUZNICA_SETTING = Kruznica_GUI_form(11)
        PREKLAD_KRUZNICA_SETTING_BUTTON_GENERUJ_NAHODNY_ID = Kruznica_GUI_form(12)

        '-----------------------------------------------USECKA NASTAVENIE----------------------------------

        NAZOV_FORMULARU = "[USECKA_SETTING]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 10, so at least 11 elements.
        Dim Usecka_GUI_form As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NASTAVENIE_USECKY_SETTING = Usecka_GUI_form(1)
        PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_NAZOV_USECKY = Usecka_GUI_form(2)
        PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_FARBA = Usecka_GUI_form(3)
        PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_TYP_CIARY = Usecka_GUI_form(4)
        PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_HRUBKA_CIARY = Usecka_GUI_form(5)
        PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_KOTVA = Usecka_GUI_form(6)
        PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_DLZKA = Usecka_GUI_form(7)
        PREKLAD_NASTAVENIE_USECKY_SETTING_BUTTON_OTOCIT = Usecka_GUI_form(8)
        PREKLAD_NASTAVENIE_USECKY_SETTING_LABEL_UHOL = Usecka_GUI_form(9)
        PREKLAD_NASTAVENIE_USECKY_SETTING_BUTTON_GENERUJ_NOVY_ID = Usecka_GUI_form(10)


        '-------------------------------------------------BOD NASTAVENIA----------------------------------

        NAZOV_FORMULARU = "[BOD_SETTING]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 5, so at least 6 elements.
        Dim body_GUI_form As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NASTAVENIE_BODU = body_GUI_form(1)
        PREKLAD_NASTAVENIE_BODU_LABEL_NAZOV = body_GUI_form(2)
        PREKLAD_NASTAVENIE_BODU_LABEL_FARBA = body_GUI_form(3)
        PREKLAD_NASTAVENIE_BODU_LABEL_KOTVA = body_GUI_form(4)
        PREKLAD_NASTAVENIE_BODU_BUTTON_NOVY_ID = body_GUI_form(5)

        '----------------------------------------------KRESLENIE BODU-------------------------------------

        NAZOV_FORMULARU = "[KRESLENIE_BODU]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 3, so at least 4 elements.
        Dim spravy_instrukscia_kresliace_body As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_KRESLENIE_BODU_NAZOV_INSTRUKCIE = spravy_instrukscia_kresliace_body(1)
        PREKLAD_KRESLENIE_BODU_PRIDAJ_BOD_LEFT_CLICK = spravy_instrukscia_kresliace_body(2)
        PREKLAD_KRESLENIE_BODU_ZRUS_INSTRUKCIU = spravy_instrukscia_kresliace_body(3)


        '-------------------------------------------------SELEKTOVANIE PRVKOV---------------------------

        NAZOV_FORMULARU = "[SELEKTOVANIE_PRVKOV]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 2, so at least 3 elements.
        Dim vyber_prvkov_text As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_SELEKTOVANIE_PRVKOV = vyber_prvkov_text(1)
        PREKLAD_SELEKTOVANIE_PRVKOV_ZMAZANIE_VYBRANYCH = vyber_prvkov_text(2)


        '------------------------------------------------LINEARNE POLE---------------------------------

        NAZOV_FORMULARU = "[LINEARNE_POLE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 7, so at least 8 elements.
        Dim lineranre_pole_vitajny_string As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        ' Field 1 is used twice: as the caption of Form2_linearne_pole and as
        ' PREKLAD_LINEARNE_POLE. The two can never differ.
        Form2_linearne_pole.Text = lineranre_pole_vitajny_string(1)
        PREKLAD_LINEARNE_POLE = lineranre_pole_vitajny_string(1)
        PREKLAD_LINEARNE_POLE_MNOZSTVO = lineranre_pole_vitajny_string(2)
        PREKLAD_LINEARNE_POLE_ROZSTUP = lineranre_pole_vitajny_string(3)
        PREKLAD_LINEARNE_POLE_TLACIDLO_ZRUSIT = lineranre_pole_vitajny_string(4)
        PREKLAD_LINEARNE_POLE_TLACIDLO_OK = lineranre_pole_vitajny_string(5)
        PREKLAD_LINEARNE_POLE_VYBER_SMEROVEHO_VEKTORA = lineranre_pole_vitajny_string(6)
        PREKLAD_LINEARNE_POLE_VYBER_TVORIACICH_PRVKOV = lineranre_pole_vitajny_string(7)


        '------------------------------------------------KRUHOVE POLE------------------------------------

        NAZOV_FORMULARU = "[KRUHOVE_POLE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 7, so at least 8 elements.
        Dim kruhove_pole_vitajny_string As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_KRUHOVE_POLE = kruhove_pole_vitajny_string(1)
        PREKLAD_KRUHOVE_POLE_MNOZSTVO = kruhove_pole_vitajny_string(2)
        PREKLAD_KRUHOVE_POLE_ROZSTUP = kruhove_pole_vitajny_string(3)
        PREKLAD_KRUHOVE_POLE_TLACIDLO_ZRUS = kruhove_pole_vitajny_string(4)
        PREKLAD_KRUHOVE_POLE_TLACIDLO_OK = kruhove_pole_vitajny_string(5)
        PREKLAD_KRUHOVE_POLE_VYBER_SMEROVEHO_VEKTORA = kruhove_pole_vitajny_string(6)
        PREKLAD_KRUHOVE_POLE_VYBER_TVORIACICH_PRVKOV = kruhove_pole_vitajny_string(7)

        '-------------------------------------------------------EKVIDISTANTA--------------------------------------

        NAZOV_FORMULARU = "[EKVIDISTANTA]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 16, so at least 17 elements.
        Dim Text_pre_ekvidistantu_formular() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")


        ' Field 1 sets both the caption of Form_ekvidistanta and PREKLAD_EKVIDISTANTA, so both
        ' always show the same text.
        Form_ekvidistanta.Text = Text_pre_ekvidistantu_formular(1)
        PREKLAD_EKVIDISTANTA = Text_pre_ekvidistantu_formular(1)
        PREKLAD_EKVIDISTANTA_LABEL_ODSADENIE = Text_pre_ekvidistantu_formular(2)
        PREKLAD_EKVIDISTANTA_LABEL_MIN_R_IN_EDGE = Text_pre_ekvidistantu_formular(3)
        PREKLAD_EKVIDISTANTA_CHECK_BOX_SIDE1 = Text_pre_ekvidistantu_formular(4)
        PREKLAD_EKVIDISTANTA_CHECK_BOX_SIDE2 = Text_pre_ekvidistantu_formular(5)
        PREKLAD_EKVIDISTANTA_BUTON_ZRUS = Text_pre_ekvidistantu_formular(6)
        PREKLAD_EKVIDISTANTA_BUTON_OK = Text_pre_ekvidistantu_formular(7)
        PREKLAD_EKVIDISTANTA_VYBER_TVORIACE_PRVKY = Text_pre_ekvidistantu_formular(8)
        PREKLAD_EKVIDISTANTA_TVORIACI_PRVOK_USECKA = Text_pre_ekvidistantu_formular(9)
        PREKLAD_EKVIDISTANTA_TVORIACI_PRVOK_KRUH = Text_pre_ekvidistantu_formular(10)
        PREKLAD_EKVIDISTANTA_NIEJE_TVORIACI_PRVOK = Text_pre_ekvidistantu_formular(11)
        PREKLAD_EKVIDISTANTA_NIEJE_MOZNE_VYTVORIT_EKV_RIGHT = Text_pre_ekvidistantu_formular(12)
        PREKLAD_EKVIDISTANTA_NIEJE_MOZNE_VYTVORIT_EKV_LEFT = Text_pre_ekvidistantu_formular(13)
        PREKLAD_EKVIDISTANTA_LABEL_NAZOV = Text_pre_ekvidistantu_formular(14)
        PREKLAD_EKVIDISTANTA_CHECK_BOX_VLOZIT_IBA_GEOMETRIU = Text_pre_ekvidistantu_formular(15)
        PREKLAD_EKVIDISTANTA_CHECK_BOX_VLOZIT_PROFILY = Text_pre_ekvidistantu_formular(16)

        '--------------------------------------------------OBLOZENIE HRANY-------------------------------------

        NAZOV_FORMULARU = "[ZAOBLIT_HRANU]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 12, so at least 13 elements.
        Dim Zaoblit_hranu_textove_retazce As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ZAOBLIT_HRANU = Zaoblit_hranu_textove_retazce(1)
        PREKLAD_ZAOBLIT_HRANU_LABEL_RADIUS = Zaoblit_hranu_textove_retazce(2)
        PREKLAD_ZAOBLIT_HRANU_BUTTON_ZRUSIT = Zaoblit_hranu_textove_retazce(3)
        PREKLAD_ZAOBLIT_HRANU_BUTTON_OK = Zaoblit_hranu_textove_retazce(4)
        PREKLAD_ZAOBLIT_HRANU_SKICA_VYBER_PRIAMKY_PRE_ZRAZENIE = Zaoblit_hranu_textove_retazce(5)
        PREKLAD_ZAOBLIT_HRANU_SKICA_P1_DEFINOVANA = Zaoblit_hranu_textove_retazce(6)
        PREKLAD_ZAOBLIT_HRANU_SKICA_P2_DEFINOVANA = Zaoblit_hranu_textove_retazce(7)
        PREKLAD_ZAOBLIT_HRANU_SKICA_P1_NEDEFINOVANA = Zaoblit_hranu_textove_retazce(8)
        PREKLAD_ZAOBLIT_HRANU_SKICA_P2_NEDEFINOVANA = Zaoblit_hranu_textove_retazce(9)
        PREKLAD_ZAOBLIT_HRANU_VYSLEDNY_OBLUK_NAZOV = Zaoblit_hranu_textove_retazce(10)
        PREKLAD_ZAOBLIT_HRANU_MSG_VYBER_PRIAMKU_ALEBO_VRCHOL = Zaoblit_hranu_textove_retazce(11)
        PREKLAD_ZAOBLIT_HRANU_MSG_PRILIS_VELA_PRVKOV = Zaoblit_hranu_textove_retazce(12)


        '------------------------------------------------------ZRAZIT HRANU------------------------------------

        NAZOV_FORMULARU = "[ZRAZIT_HRANU]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 13, so at least 14 elements.
        Dim Zrazit_hranu_textove_retazce As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ZRAZIT_HRANU = Zrazit_hranu_textove_retazce(1)
        PREKLAD_ZRAZIT_HRANU_LABEL_UHOL_ZRAZENIA = Zrazit_hranu_textove_retazce(2)
        PREKLAD_ZRAZIT_HRANU_LABEL_DLZKA1 = Zrazit_hranu_textove_retazce(3)
        PREKLAD_ZRAZIT_HRANU_LABEL_DLZKA2 = Zrazit_hranu_textove_retazce(4)
        PREKLAD_ZRAZIT_HRANU_BUTTON_ZRUSIT = Zrazit_hranu_textove_retazce(5)
        PREKLAD_ZRAZIT_HRANU_BUTTON_OK = Zrazit_hranu_textove_retazce(6)
        PREKLAD_ZRAZIT_HRANU_SKICA_VYBER_PRIAMKY_PRE_ZRAZENIE = Zrazit_hranu_textove_retazce(7)
        PREKLAD_ZRAZIT_HRANU_SKICA_P1_DEFINOVANA = Zrazit_hranu_textove_retazce(8)
        PREKLAD_ZRAZIT_HRANU_SKICA_P2_DEFINOVANA = Zrazit_hranu_textove_retazce(9)
        PREKLAD_ZRAZIT_HRANU_SKICA_P1_NEDEFINOVANA = Zrazit_hranu_textove_retazce(10)
        PREKLAD_ZRAZIT_HRANU_SKICA_P2_NEDEFINOVANA = Zrazit_hranu_textove_retazce(11)
        PREKLAD_ZRAZIT_HRANU_MSG_ROVNOBEZNE_USECKY = Zrazit_hranu_textove_retazce(12)
        PREKLAD_ZRAZIT_HRANU_VYSLEDOK_ZRAZENIA = Zrazit_hranu_textove_retazce(13)


        '------------------------------------------------------ZRKADLENIE---------------------------------

        NAZOV_FORMULARU = "[ZRKADLENIE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 13, so at least 14 elements.
        Dim Zrkadlenie_textove_retazce As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ZRKADLENIE = Zrkadlenie_textove_retazce(1)
        PREKLAD_ZRKADLENIE_VYBER_OSU_ZRKADLENIA = Zrkadlenie_textove_retazce(2)
        PREKLAD_ZRKADLENIE_VYBER_OBJEKTY_ZRKADLENIA = Zrkadlenie_textove_retazce(3)
        PREKLAD_ZRKADLENIE_CHYBAJU_VSTUPNE_PRVKY = Zrkadlenie_textove_retazce(4)
        PREKLAD_ZRKADLENIE_KROK1_VYBER_OSU_ZRKADLENIA = Zrkadlenie_textove_retazce(5)
        PREKLAD_ZRKADLENIE_KROK2_VYBER_OBJEKTY_ZRKADLENIA = Zrkadlenie_textove_retazce(6)
        PREKLAD_ZRKADLENIE_KROK3_POTVRD_PRAVYM_TLACIDLOM = Zrkadlenie_textove_retazce(7)
        PREKLAD_ZRKADLENIE_OSA_JE_DEFINOVANA_CHYBAJU_PRVKY_ZRKADLENIA = Zrkadlenie_textove_retazce(8)
        PREKLAD_ZRKADLENIE_OSA_JE_DEFINOVANA_BACKSPACE_PRE_ZNOVU_VYBRATIE_OSI = Zrkadlenie_textove_retazce(9)
        PREKLAD_ZRKADLENIE_OSA_ZRKADLENIA = Zrkadlenie_textove_retazce(10)
        PREKLAD_ZRKADLENIE_ZRKADLOVY_BOD = Zrkadlenie_textove_retazce(11)
        PREKLAD_ZRKADLENIE_ZRKADLOVA_USECKA = Zrkadlenie_textove_retazce(12)
        PREKLAD_ZRKADLENIE_ZRKADLOVY_OBLUK = Zrkadlenie_textove_retazce(13)


        '------------------------------------------------KOLMICA------------------------------------------------

        NAZOV_FORMULARU = "[KOLMICA]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 22, so at least 23 elements.
        Dim kolmica_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_KOLMICA = kolmica_pole(1)
        PREKLAD_KOLMICA_FORMULAR = kolmica_pole(2)
        PREKLAD_KOLMICA_TLAC_VYBER_PRIAMKU = kolmica_pole(3)
        PREKLAD_KOLMICA_NA_ZACIATKU_PRIAMKY = kolmica_pole(4)
        PREKLAD_KOLMICA_NA_KONCI_PRIAMKY = kolmica_pole(5)
        PREKLAD_KOLMICA_V_STREDE_PRIAMKY = kolmica_pole(6)
        PREKLAD_KOLMICA_VO_VZDIALENOSTI_OD_ZACIATKU = kolmica_pole(7)
        PREKLAD_KOLMICA_VO_VZDIALENOSTI_OD_KONCA = kolmica_pole(8)
        PREKLAD_KOLMICA_DO_BODU = kolmica_pole(9)
        PREKLAD_KOLMICA_DLZKA_KOLMICE = kolmica_pole(10)
        PREKLAD_KOLMICA_VZDIALENOST = kolmica_pole(11)
        PREKLAD_KOLMICA_ORIENTACIA = kolmica_pole(12)
        PREKLAD_KOLMICA_ORIENTACIA_A = kolmica_pole(13)
        PREKLAD_KOLMICA_ORIENTACIA_B = kolmica_pole(14)
        PREKLAD_KOLMICA_OBOJSTRANNE = kolmica_pole(15)
        PREKLAD_KOLMICA_TLAC_VYBER_BOD = kolmica_pole(16)
        PREKLAD_KOLMICA_SUR_X = kolmica_pole(17)
        PREKLAD_KOLMICA_SUR_Y = kolmica_pole(18)
        PREKLAD_KOLMICA_TLAC_OK = kolmica_pole(19)
        PREKLAD_KOLMICA_TLAC_CANCEL = kolmica_pole(20)
        PREKLAD_KOLMICA_SKICA_VYBER_PRIAMKU_PRE_KOLMICU = kolmica_pole(21)
        PREKLAD_KOLMICA_SKICA_VYBER_BOD_PRE_KOLMICU = kolmica_pole(22)

        '----------------------------------------------TVORBA PROFILU-------------------------------------

        NAZOV_FORMULARU = "[TVORBA_PROFILU]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 8, so at least 9 elements.
        Dim tvorba_profilu_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")


        PREKLAD_PROFIL = tvorba_profilu_pole(1)
        PREKLAD_PROFIL_VYBER_START_PROFILU = tvorba_profilu_pole(2)
        PREKLAD_PROFIL_NAZOV_PROFILU = tvorba_profilu_pole(3)
        PREKLAD_PROFIL_TLAC_OK = tvorba_profilu_pole(4)
        PREKLAD_PROFIL_TLAC_ZRUS = tvorba_profilu_pole(5)
        PREKLAD_PROFIL_NIEJE_VYBRANY_ZIADEN_PROFIL_PRE_OBROBENIE = tvorba_profilu_pole(6)
        PREKLAD_PROFIL_TENTO_NAZOV_PROFILU_UZ_EXISTUJE = tvorba_profilu_pole(7)
        PREKLAD_PROFIL_CHECK_BOX_AUTOMATICKY_Z_NAZVU = tvorba_profilu_pole(8)

        '----------------------------------------------------ZAOBLNIE PK---------------------------------------

        NAZOV_FORMULARU = "[ZAOBLI_PRIAMKA_KRUH]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 16, so at least 17 elements.
        Dim ZAOBLI_PK() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ZAOBLNIE_PK = ZAOBLI_PK(1)
        PREKLAD_ZAOBLNIE_PK_RADIUS = ZAOBLI_PK(2)
        PREKLAD_ZAOBLNIE_PK_VLOZIT_IBA_OBLUK = ZAOBLI_PK(3)
        PREKLAD_ZAOBLNIE_PK_UPRAVIT_ZAOBLENY_PRVOK = ZAOBLI_PK(4)
        PREKLAD_ZAOBLNIE_PK_TLAC_OK = ZAOBLI_PK(5)
        PREKLAD_ZAOBLNIE_PK_TLAC_CANCEL = ZAOBLI_PK(6)
        PREKLAD_ZAOBLNIE_PK_NAZOV_ZAOBLENIA = ZAOBLI_PK(7)
        PREKLAD_ZAOBLNIE_PK_LIST_BOX_RET_RIESENIE = ZAOBLI_PK(8)
        PREKLAD_ZAOBLNIE_PK_MSG_TENTO_VYBER_UPRAVY_NIEJE_MOZNY = ZAOBLI_PK(9)
        PREKLAD_ZAOBLNIE_PK_HYSTORIA_UPRAVA_PRVKOV = ZAOBLI_PK(10)
        PREKLAD_ZAOBLNIE_PK_HYSTORIA_IBA_VLOZENIE_OBLUKU = ZAOBLI_PK(11)
        PREKLAD_ZAOBLNIE_PK_NAZOV_VLOZENEJ_KRUZNICE = ZAOBLI_PK(12)
        PREKLAD_ZAOBLNIE_PK_SKICA_VYBER_PRVKOV = ZAOBLI_PK(13)
        PREKLAD_ZAOBLNIE_PK_SKICA_VYBER_PRVKOV_CAST_A = ZAOBLI_PK(14)
        PREKLAD_ZAOBLNIE_PK_SKICA_VYBER_PRVKOV_CAST_B = ZAOBLI_PK(15)
        PREKLAD_ZAOBLNIE_PK_SKICA_VYBER_PRVKOV_ZIADEN = ZAOBLI_PK(16)


        '----------------------------------------------------ZAOBLNIE KK-----------------------------------

        NAZOV_FORMULARU = "[ZAOBLI_KRUH_KRUH]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' This record has the same layout of 16 fields as [ZAOBLI_PRIAMKA_KRUH], index for index,
        ' so the two can be translated side by side.
        Dim ZAOBLI_KK() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ZAOBLNIE_KK = ZAOBLI_KK(1)
        PREKLAD_ZAOBLNIE_KK_RADIUS = ZAOBLI_KK(2)
        PREKLAD_ZAOBLNIE_KK_VLOZIT_IBA_OBLUK = ZAOBLI_KK(3)
        PREKLAD_ZAOBLNIE_KK_UPRAVIT_ZAOBLENY_PRVOK = ZAOBLI_KK(4)
        PREKLAD_ZAOBLNIE_KK_TLAC_OK = ZAOBLI_KK(5)
        PREKLAD_ZAOBLNIE_KK_TLAC_CANCEL = ZAOBLI_KK(6)
        PREKLAD_ZAOBLNIE_KK_NAZOV_ZAOBLENIA = ZAOBLI_KK(7)
        PREKLAD_ZAOBLNIE_KK_LIST_BOX_RET_RIESENIE = ZAOBLI_KK(8)
        PREKLAD_ZAOBLNIE_KK_MSG_TENTO_VYBER_UPRAVY_NIEJE_MOZNY = ZAOBLI_KK(9)
        PREKLAD_ZAOBLNIE_KK_HYSTORIA_UPRAVA_PRVKOV = ZAOBLI_KK(10)
        PREKLAD_ZAOBLNIE_KK_HYSTORIA_IBA_VLOZENIE_OBLUKU = ZAOBLI_KK(11)
        PREKLAD_ZAOBLNIE_KK_NAZOV_VLOZENEJ_KRUZNICE = ZAOBLI_KK(12)
        PREKLAD_ZAOBLNIE_KK_SKICA_VYBER_PRVKOV = ZAOBLI_KK(13)
        PREKLAD_ZAOBLNIE_KK_SKICA_VYBER_PRVKOV_CAST_A = ZAOBLI_KK(14)
        PREKLAD_ZAOBLNIE_KK_SKICA_VYBER_PRVKOV_CAST_B = ZAOBLI_KK(15)
        PREKLAD_ZAOBLNIE_KK_SKICA_VYBER_PRVKOV_ZIADEN = ZAOBLI_KK(16)

        '----------------------------------------------GEOMETRIA Z TEXTU-------------------------------------

        NAZOV_FORMULARU = "[GEOMETRIA_Z_TEXTU]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 20, so at least 21 elements.
        Dim geomeetria_z_textu_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")


        PREKLAD_GEOMETRIA_Z_TEXTU = geomeetria_z_textu_pole(1)
        PREKLAD_GEOMETRIA_Z_TEXTU_PISMO = geomeetria_z_textu_pole(2)
        PREKLAD_GEOMETRIA_Z_TEXTU_VKLADANY_TEXT = geomeetria_z_textu_pole(3)
        PREKLAD_GEOMETRIA_Z_TEXTU_BUTTON_OK = geomeetria_z_textu_pole(4)
        PREKLAD_GEOMETRIA_Z_TEXTU_BUTTON_ZRUS = geomeetria_z_textu_pole(5)
        PREKLAD_GEOMETRIA_Z_TEXTU_SKICA_VYBER_BOD = geomeetria_z_textu_pole(6)
        PREKLAD_GEOMETRIA_Z_TEXTU_BOD = geomeetria_z_textu_pole(7)
        PREKLAD_GEOMETRIA_Z_TEXTU_RETAZEC_VLOZENEHO_TEXTU = geomeetria_z_textu_pole(8)
        PREKLAD_GEOMETRIA_Z_TEXTU_CHECKBOX_APLIKOVAT_NA_PROFIL = geomeetria_z_textu_pole(9)
        PREKLAD_GEOMETRIA_Z_TEXTU_STRANA = geomeetria_z_textu_pole(10)
        PREKLAD_GEOMETRIA_Z_TEXTU_TYP_SPLINE = geomeetria_z_textu_pole(11)
        PREKLAD_GEOMETRIA_Z_TEXTU_MINIMALNA_VZDIALENOST_TVORIACICH_BODOV_OBLUKU = geomeetria_z_textu_pole(12)
        PREKLAD_GEOMETRIA_Z_TEXTU_BUTTON_AKTUALIZOVAT_NAHLAD = geomeetria_z_textu_pole(13)
        PREKLAD_GEOMETRIA_Z_TEXTU_CHECKBOX_TVORIT_GEOMETRIU = geomeetria_z_textu_pole(14)
        PREKLAD_GEOMETRIA_Z_TEXTU_CHECKBOX_TVORIT_PROFIL = geomeetria_z_textu_pole(15)
        PREKLAD_GEOMETRIA_Z_TEXTU_LABEL_NAZOV_GEOMETRIE = geomeetria_z_textu_pole(16)
        PREKLAD_GEOMETRIA_Z_TEXTU_LABEL_NAZOV_PROFILU = geomeetria_z_textu_pole(17)
        PREKLAD_GEOMETRIA_Z_TEXTU_MSG_TEXT_JE_DLZSI_AKO_PROFIL = geomeetria_z_textu_pole(18)
        PREKLAD_GEOMETRIA_Z_TEXTU_SIDE_A = geomeetria_z_textu_pole(19)
        PREKLAD_GEOMETRIA_Z_TEXTU_SIDE_B = geomeetria_z_textu_pole(20)

        '----------------------------------------------OSTRIHANIE---------------------------------------

        NAZOV_FORMULARU = "[STRIHANIE_PRVKOV]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 8, so at least 9 elements.
        Dim Ostrihanie_prvkov As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")


        PREKLAD_STRIHANIE_PRVKOV = Ostrihanie_prvkov(1)
        PREKLAD_STRIHANIE_PRVKOV_OSTRIHANA_USECKA = Ostrihanie_prvkov(2)
        PREKLAD_STRIHANIE_PRVKOV_OSTRIHANY_OBLUK = Ostrihanie_prvkov(3)
        PREKLAD_STRIHANIE_PRVKOV_NOVY_VYSLEDOK_STRIHANIA = Ostrihanie_prvkov(4)
        PREKLAD_STRIHANIE_PRVKOV_BOD_NA_PRIAMKE = Ostrihanie_prvkov(5)
        PREKLAD_STRIHANIE_PRVKOV_BOD_NA_OBLUKU = Ostrihanie_prvkov(6)
        PREKLAD_STRIHANIE_PRVKOV_ZMAZANA_USECKA = Ostrihanie_prvkov(7)
        PREKLAD_STRIHANIE_PRVKOV_ZMAZANY_OBLUK = Ostrihanie_prvkov(8)

        '----------------------------------------------NULOVY BOD-------------------------------------------

        NAZOV_FORMULARU = "[NULOVY_BOD]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 9, so at least 10 elements.
        Dim Nulovy_bod_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NULOVY_BOD = Nulovy_bod_pole(1)
        PREKLAD_NULOVY_BOD_LABEL_NAZOV = Nulovy_bod_pole(2)
        PREKLAD_NULOVY_BOD_LABEL_POCITOK = Nulovy_bod_pole(3)
        PREKLAD_NULOVY_BOD_LABEL_SMER = Nulovy_bod_pole(4)
        PREKLAD_NULOVY_BOD_BUTTON_OK = Nulovy_bod_pole(5)
        PREKLAD_NULOVY_BOD_BUTTON_ZRUSIT = Nulovy_bod_pole(6)
        PREKLAD_NULOVY_BOD_TEXT_BOX_UPNUTIE = Nulovy_bod_pole(7)
        PREKLAD_NULOVY_BOD_MSG_ROVNAKY_NAZOV = Nulovy_bod_pole(8)
        PREKLAD_NULOVY_BOD_MSG_DEFINUJ_NULOVY_BOD = Nulovy_bod_pole(9)

        '-------------------------------------------------OBRABACI POSTUP---------------------------------------

        NAZOV_FORMULARU = "[OBRABACI_POSTUP]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 8, so at least 9 elements.
        Dim Obrabaci_postup_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OBRABACI_POSTUP = Obrabaci_postup_pole(1)
        PREKLAD_OBRABACI_POSTUP_NIEJE_ZIADEN_POSTUP_VYTVORIT = Obrabaci_postup_pole(2)
        PREKLAD_OBRABACI_POSTUP_NIEJE_NUL_BOD = Obrabaci_postup_pole(3)
        PREKLAD_OBRABACI_TLAC_NOVY_OBR_POSTUP = Obrabaci_postup_pole(4)
        PREKLAD_OBRABACI_LABEL_AKTUALNY_POSTUP = Obrabaci_postup_pole(5)
        PREKLAD_OBRABACI_GROUP_BOX_NASTROJ = Obrabaci_postup_pole(6)
        PREKLAD_OBRABACI_POSTUP_GROUPBOX_OPERACIE = Obrabaci_postup_pole(7)
        PREKLAD_OBRABACI_POSTUP_BUTTON_OK = Obrabaci_postup_pole(8)

        '------------------------------------------------NOVY OBRABACI POSTUP-----------------------------------

        NAZOV_FORMULARU = "[NOVY_OBRABACI_POSTUP]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 8, so at least 9 elements.
        Dim Novy_obrabaci_postup_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NOVY_OBRABACI_POSTUP = Novy_obrabaci_postup_pole(1)
        PREKLAD_NOVY_OBRABACI_POSTUP_LABEL_NAZOV = Novy_obrabaci_postup_pole(2)
        PREKLAD_NOVY_OBRABACI_POSTUP_LABEL_NULOVY_BOD = Novy_obrabaci_postup_pole(3)
        PREKLAD_NOVY_OBRABACI_POSTUP_BUTTON_OK = Novy_obrabaci_postup_pole(4)
        PREKLAD_NOVY_OBRABACI_POSTUP_BUTTON_ZRUSIT = Novy_obrabaci_postup_pole(5)
        PREKLAD_NOVY_OBRABACI_POSTUP_MSG_NIEJE_VYBER_NUL_BOD = Novy_obrabaci_postup_pole(6)
        PREKLAD_NOVY_OBRABACI_POSTUP_MSG_NAZOV_POSTUPU_UZ_EXISTUJE = Novy_obrabaci_postup_pole(7)
        PREKLAD_NOVY_OBRABACI_POSTUP_NAZOV_NOVEHO = Novy_obrabaci_postup_pole(8)

        '------------------------------------------------POSTUP TOOL TEXTY------------------------------------
        NAZOV_FORMULARU = "[POSTUP_TOOL_IKONY]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 6, so at least 7 elements.
        Dim Postup_nastroj_ikony() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_POSTUP_TOOL_VRTAK = Postup_nastroj_ikony(1)
        PREKLAD_POSTUP_TOOL_ZAVITNIK = Postup_nastroj_ikony(2)
        PREKLAD_POSTUP_TOOL_FREZA_VAL = Postup_nastroj_ikony(3)
        PREKLAD_POSTUP_TOOL_FREZA_NA_T = Postup_nastroj_ikony(4)
        PREKLAD_POSTUP_TOOL_POLOTOVAR = Postup_nastroj_ikony(5)
        PREKLAD_POSTUP_TOOL_ZAVITOVA_FREZA = Postup_nastroj_ikony(6)

        '---------------------------------------------VRTACIE OPERACIE------------------------------------
        NAZOV_FORMULARU = "[VRTACIE_OPERACIE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 3, so at least 4 elements.
        Dim Vrtacie_operacie() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_VRTACIE_OPERACIE_GROUP_BOX = Vrtacie_operacie(1)
        PREKLAD_VRTACIE_OPERACIE_VRTANIE = Vrtacie_operacie(2)
        PREKLAD_VRTACIE_OPERACIE_NAVRTAVANIE = Vrtacie_operacie(3)

        '---------------------------------------------ZAVITOVE OPERACIE------------------------------------
        NAZOV_FORMULARU = "[ZAVITOVE_OPERACIE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 2, so at least 3 elements.
        Dim Zavitove_operacie() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ZAVITOVE_OPERACIE_GROUP_BOX = Zavitove_operacie(1)
        PREKLAD_ZAVITOVE_OPERACIE_STANDARTNY_ZAV_CYKLUS = Zavitove_operacie(2)


        '---------------------------------------FREZOVACIE OPERACIE S VALCOVOU FREZOV------------------------------------
        NAZOV_FORMULARU = "[FREZOVACIE_OPERACIE_S_VAL_FREZOV]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 7, so at least 8 elements.
        Dim Freuc_op_val_frez() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_GROUP_BOX = Freuc_op_val_frez(1)
        PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_ROVINNA = Freuc_op_val_frez(2)
        PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_PROFILOVANIE = Freuc_op_val_frez(3)
        PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_DRAZKA_OBYC = Freuc_op_val_frez(4)
        PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_DRAZKA_WAVE = Freuc_op_val_frez(5)
        PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_RIADKOVAT_HRANU = Freuc_op_val_frez(6)
        PREKLAD_FREZOVANIE_VALCOVOU_FREZOV_RIADKOVAT_ZAOBLENIE = Freuc_op_val_frez(7)

        '---------------------------------------FREZOVACIE OPERACIE S T FREZOV------------------------------------
        NAZOV_FORMULARU = "[FREZOVACIE_OPERACIE_S_T_FREZOV]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 2, so at least 3 elements.
        Dim Freuc_op_s_t_freez() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_FREZOVANIE_T_GROUPBOX_FREZOV = Freuc_op_s_t_freez(1)
        PREKLAD_FREZOVANIE_T_FREZOV_PROFILOVANIE = Freuc_op_s_t_freez(2)


        '---------------------------------------FREZOVACIE OPERACIE SO ZAVITOVOU FREZOV------------------------------------
        NAZOV_FORMULARU = "[FREZOVACIE_OPERACIE_SO_ZAVITOVOU_FREZOV]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 2, so at least 3 elements.
        Dim Freuc_op_zavit_frez() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_FREZOVANIE_ZAVITU_GROUPBOX_OPERACIE_S_FREZOV_NA_ZAVITY = Freuc_op_zavit_frez(1)
        PREKLAD_FREZOVANIE_ZAVITU_SPIRALOVE_FREZOVANIE = Freuc_op_zavit_frez(2)

        '--------------------------------------------------NASTROJ VRTAK-------------------------------------
        NAZOV_FORMULARU = "[NASTROJ_VRTAK]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 9, so at least 10 elements.
        Dim vrtak_formul() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NASTROJ_VRTAK = vrtak_formul(1)
        PREKLAD_NASTROJ_VRTAK_LABEL_NAZOV = vrtak_formul(2)
        PREKLAD_NASTROJ_VRTAK_LABEL_POZICIA = vrtak_formul(3)
        PREKLAD_NASTROJ_VRTAK_LABEL_PRIEMER = vrtak_formul(4)
        PREKLAD_NASTROJ_VRTAK_LABEL_SMER_VRETENA = vrtak_formul(5)
        PREKLAD_NASTROJ_VRTAK_LABEL_CHLADENIE = vrtak_formul(6)
        PREKLAD_NASTROJ_VRTAK_BUTTON_OK = vrtak_formul(7)
        PREKLAD_NASTROJ_VRTAK_BUTTON_CANCEL = vrtak_formul(8)
        PREKLAD_NASTROJ_VRTAK_TEXT_BOX_DEFAULT_NAZOV = vrtak_formul(9)

        '--------------------------------------------------NASTROJ ZAVITNIK-------------------------------------
        NAZOV_FORMULARU = "[NASTROJ_ZAVITNIK]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 9, so at least 10 elements.
        Dim zavitnik_formul() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NASTROJ_ZAVITNIK = zavitnik_formul(1)
        PREKLAD_NASTROJ_ZAVITNIK_LABEL_NAZOV = zavitnik_formul(2)
        PREKLAD_NASTROJ_ZAVITNIK_LABEL_POZICIA = zavitnik_formul(3)
        PREKLAD_NASTROJ_ZAVITNIK_LABEL_PRIEMER = zavitnik_formul(4)
        PREKLAD_NASTROJ_ZAVITNIK_LABEL_SMER_VRETENA = zavitnik_formul(5)
        PREKLAD_NASTROJ_ZAVITNIK_LABEL_CHLADENIE = zavitnik_formul(6)
        PREKLAD_NASTROJ_ZAVITNIK_BUTTON_OK = zavitnik_formul(7)
        PREKLAD_NASTROJ_ZAVITNIK_BUTTON_CANCEL = zavitnik_formul(8)
        PREKLAD_NASTROJ_ZAVITNIK_TEXT_BOX_DEFAULT_NAZOV = zavitnik_formul(9)

        '-------------------------------------------NASTROJ FREZA VALCOVA----------------------------------------
        NAZOV_FORMULARU = "[NASTROJ_FREZA_VALCOVA]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 10, so at least 11 elements. The radius label is the last field, after
        ' the default name.
        Dim Nastroj_freza_valcova() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NASTROJ_FREZA_VALCOVA = Nastroj_freza_valcova(1)
        PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_NAZOV = Nastroj_freza_valcova(2)
        PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_POZICIA = Nastroj_freza_valcova(3)
        PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_PRIEMER = Nastroj_freza_valcova(4)
        PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_SMER_VRETENA = Nastroj_freza_valcova(5)
        PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_CHLADENIE = Nastroj_freza_valcova(6)
        PREKLAD_NASTROJ_FREZA_VALCOVA_BUTTON_OK = Nastroj_freza_valcova(7)
        PREKLAD_NASTROJ_FREZA_VALCOVA_BUTTON_CANCEL = Nastroj_freza_valcova(8)
        PREKLAD_NASTROJ_FREZA_VALCOVA_TEXT_BOX_DEFAULT_NAZOV = Nastroj_freza_valcova(9)
        PREKLAD_NASTROJ_FREZA_VALCOVA_LABEL_RADIUS = Nastroj_freza_valcova(10)

        '---------------------------------------------NASTROJ FREZA T----------------------------------------
        NAZOV_FORMULARU = "[NASTROJ_FREZA_T]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 11, so at least 12 elements.
        Dim Nastroj_freza_t() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NASTROJ_FREZA_T = Nastroj_freza_t(1)
        PREKLAD_NASTROJ_FREZA_T_LABEL_NAZOV = Nastroj_freza_t(2)
        PREKLAD_NASTROJ_FREZA_T_LABEL_POZICIA = Nastroj_freza_t(3)
        PREKLAD_NASTROJ_FREZA_T_LABEL_PRIEMER = Nastroj_freza_t(4)
        PREKLAD_NASTROJ_FREZA_T_LABEL_PRIEMER_STOPKY = Nastroj_freza_t(5)
        PREKLAD_NASTROJ_FREZA_T_LABEL_DLZKA_OSTRIA = Nastroj_freza_t(6)
        PREKLAD_NASTROJ_FREZA_T_LABEL_SMER_VRETENA = Nastroj_freza_t(7)
        PREKLAD_NASTROJ_FREZA_T_LABEL_CHLADENIE = Nastroj_freza_t(8)
        PREKLAD_NASTROJ_FREZA_T_BUTTON_OK = Nastroj_freza_t(9)
        PREKLAD_NASTROJ_FREZA_T_BUTTON_CANCEL = Nastroj_freza_t(10)
        PREKLAD_NASTROJ_FREZA_T_TEXT_BOX_DEFAULT_NAZOV = Nastroj_freza_t(11)

        '--------------------------------------------------NASTROJ FREZA ZAV-------------------------------------
        NAZOV_FORMULARU = "[NASTROJ_FREZA_ZAV]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 11, so at least 12 elements.
        Dim nastroj_freza_zav() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NASTROJ_FREZA_ZAV = nastroj_freza_zav(1)
        PREKLAD_NASTROJ_FREZA_ZAV_LABEL_NAZOV = nastroj_freza_zav(2)
        PREKLAD_NASTROJ_FREZA_ZAV_LABEL_POZICIA = nastroj_freza_zav(3)
        PREKLAD_NASTROJ_FREZA_ZAV_LABEL_PRIEMER = nastroj_freza_zav(4)
        PREKLAD_NASTROJ_FREZA_ZAV_LABEL_PRIEMER_STOPKY = nastroj_freza_zav(5)
        PREKLAD_NASTROJ_FREZA_ZAV_LABEL_POCET_STUPANI_PALTKU = nastroj_freza_zav(6)
        PREKLAD_NASTROJ_FREZA_ZAV_LABEL_SMER_VRETENA = nastroj_freza_zav(7)
        PREKLAD_NASTROJ_FREZA_ZAV_LABEL_CHLADENIE = nastroj_freza_zav(8)
        PREKLAD_NASTROJ_FREZA_ZAV_BUTTON_OK = nastroj_freza_zav(9)
        PREKLAD_NASTROJ_FREZA_ZAV_BUTTON_CANCEL = nastroj_freza_zav(10)
        PREKLAD_NASTROJ_FREZA_ZAV_TEXT_BOX_DEFAULT_NAZOV = nastroj_freza_zav(11)

        '--------------------------------------------------FORMULAR POLOTOVAR------------------------------------
        NAZOV_FORMULARU = "[FORMULAR_POLOTOVAR]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 22, so at least 23 elements.
        Dim POLOTOVAR_formul() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_FORMUALR_POLOTOAVAR = POLOTOVAR_formul(1)
        PREKLAD_FORMUALR_POLOTOAVAR_LABEL_NAZOV = POLOTOVAR_formul(2)
        PREKLAD_FORMUALR_POLOTOAVAR_LABEL_NULOVY_BOD = POLOTOVAR_formul(3)
        PREKLAD_FORMUALR_POLOTOAVAR_GROUPBOX_TYP_DEFINICIE = POLOTOVAR_formul(4)
        PREKLAD_FORMUALR_POLOTOAVAR_RADIOBUTTON_PRIDAVKOM_JU_PROFILU = POLOTOVAR_formul(5)
        PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PROFIL = POLOTOVAR_formul(6)
        PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_X = POLOTOVAR_formul(7)
        PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_Y = POLOTOVAR_formul(8)
        PREKLAD_FORMUALR_POLOTOAVAR_RADIOBUTTON_INKREMENTALNE_KU_NUL_BODU = POLOTOVAR_formul(9)
        PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_Z_PLUS = POLOTOVAR_formul(10)
        PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_Z_MINUS = POLOTOVAR_formul(11)
        PREKLAD_FORMUALR_POLOTOAVAR_CHECKBOX_NEVYTVARAT_POLOTOVAR_IBA_GEOMETRIU = POLOTOVAR_formul(12)
        PREKLAD_FORMUALR_POLOTOAVAR_BUTTON_CANCEL = POLOTOVAR_formul(13)
        PREKLAD_FORMUALR_POLOTOAVAR_BUTTON_OK = POLOTOVAR_formul(14)
        PREKLAD_FORMUALR_POLOTOAVAR_MSG_FUNKCIA_SA_NESPUSTI = POLOTOVAR_formul(15)
        PREKLAD_FORMUALR_POLOTOAVAR_LABEL_NUL_BOD_VIAZANY_NA_POSTUP = POLOTOVAR_formul(16)
        PREKLAD_FORMUALR_POLOTOAVAR_TEXTBOX_NAZOV = POLOTOVAR_formul(17)
        PREKLAD_FORMUALR_POLOTOAVAR_MSG_V_POSTUPE_UZ_JE_POLOTOVAR = POLOTOVAR_formul(18)
        PREKLAD_FORMUALR_POLOTOAVAR_MSG_NIEJE_ZIADEN_POLOTOVAR = POLOTOVAR_formul(19)
        PREKLAD_FORMUALR_POLOTOAVAR_MSG_TENTO_NAZOV_UZ_EXISTUJE = POLOTOVAR_formul(20)
        PREKLAD_FORMUALR_POLOTOAVAR_GEOMETRICKY_STRED_POLOTOVARU = POLOTOVAR_formul(21)
        PREKLAD_FORMUALR_POLOTOAVAR_GEOMETRIA_POLOTOVARU = POLOTOVAR_formul(22)

        '------------------------------------------COMBO BOX ZMYSEL VRETENA----------------------------------
        NAZOV_FORMULARU = "[COMBO_BOX_ZMYSEL_VRETENA]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 2, so at least 3 elements.
        Dim Zmysel_vretena() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_SMER_VRETENA_DOPREDU = Zmysel_vretena(1)
        PREKLAD_SMER_VRETENA_DOZADU = Zmysel_vretena(2)

        '------------------------------------------COMBO BOX TYP CHLADENIA----------------------------------
        NAZOV_FORMULARU = "[COMBO_BOX_CHLADENIE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 4, so at least 5 elements.
        Dim chladenie() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_CHLADENIE_ZIADNE = chladenie(1)
        PREKLAD_CHLADENIE_VODA = chladenie(2)
        PREKLAD_CHLADENIE_VZDUCH = chladenie(3)
        PREKLAD_CHLADENIE_VNUTORNE = chladenie(4)

        '----------------------------------------------OPERACIA NAVRTAT---------------------------------------------

        NAZOV_FORMULARU = "[OPERACIA_NAVRTAT]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 17, so at least 18 elements.
        Dim OPERACIA_NAVRTAT() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_NAVRTAT = OPERACIA_NAVRTAT(1)
        PREKLAD_OPERACIA_NAVRTAT_LABEL_NAZOV_OPERACIE = OPERACIA_NAVRTAT(2)
        PREKLAD_OPERACIA_NAVRTAT_LABEL_ROVINA_PREJAZDU = OPERACIA_NAVRTAT(3)
        PREKLAD_OPERACIA_NAVRTAT_LABEL_ROVINA_REFERENCNA = OPERACIA_NAVRTAT(4)
        PREKLAD_OPERACIA_NAVRTAT_LABEL_CIELOVA_HLBKA = OPERACIA_NAVRTAT(5)
        PREKLAD_OPERACIA_NAVRTAT_CHECKBOX_S_CAS_VYDROV_NA_DNE = OPERACIA_NAVRTAT(6)
        PREKLAD_OPERACIA_NAVRTAT_LABEL_OTACKY = OPERACIA_NAVRTAT(7)
        PREKLAD_OPERACIA_NAVRTAT_LABEL_POSUV = OPERACIA_NAVRTAT(8)
        PREKLAD_OPERACIA_NAVRTAT_GROUP_BOX_NAVRATOVA_ROVINA = OPERACIA_NAVRTAT(9)
        PREKLAD_OPERACIA_NAVRTAT_RADIOBUTTON_PREJAZD_V_ROVINE_PREJAZDU = OPERACIA_NAVRTAT(10)
        PREKLAD_OPERACIA_NAVRTAT_RADIOBUTTON_PREJAZD_V_ROVINE_REFERENCNEJ = OPERACIA_NAVRTAT(11)
        PREKLAD_OPERACIA_NAVRTAT_LABEL_OTVORY = OPERACIA_NAVRTAT(12)
        PREKLAD_OPERACIA_NAVRTAT_BUTTON_OK = OPERACIA_NAVRTAT(13)
        PREKLAD_OPERACIA_NAVRTAT_BUTTON_ZRUSIT = OPERACIA_NAVRTAT(14)
        PREKLAD_OPERACIA_NAVRTAT_TEXTBOX_NAZOV_OPERACIE = OPERACIA_NAVRTAT(15)
        PREKLAD_OPERACIA_NAVRTAT_MSG_CHYBAJU_SUR = OPERACIA_NAVRTAT(16)
        ' In this record index 17 is the starting plane text. [OPERACIA_VRTAT] and
        ' [OPERACIA_ZAVITOVAT] put a different text at 17, so records that look alike are not
        ' interchangeable.
        PREKLAD_OPERACIA_NAVRTAT_LABEL_ROVINA_STARTOVACIA = OPERACIA_NAVRTAT(17)

        '---------------------------------------------------OPERACIA DEGRESIVNE VRTAT--------------------------------------------

        NAZOV_FORMULARU = "[OPERACIA_VRTAT]"
        ' The key read here is [OPERACIA_VRTAT], while the variables filled from it carry
        ' DEGRESIVNE in their names. The file has to use the key exactly as written in this line.
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 17, so at least 18 elements.
        Dim OPERACIA_DEGRESIVNE_VRTAT() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT = OPERACIA_DEGRESIVNE_VRTAT(1)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_NAZOV_OPERACIE = OPERACIA_DEGRESIVNE_VRTAT(2)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_ROVINA_PREJAZDU = OPERACIA_DEGRESIVNE_VRTAT(3)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_ROVINA_REFERENCNA = OPERACIA_DEGRESIVNE_VRTAT(4)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_CIELOVA_HLBKA = OPERACIA_DEGRESIVNE_VRTAT(5)
        ' Index 6 differs from [OPERACIA_NAVRTAT]: there it is a check box text, here a depth
        ' label. The surrounding indices 1 to 5 and 7 to 16 line up between the two records.
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_HLBKA_ZABERU = OPERACIA_DEGRESIVNE_VRTAT(6)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_OTACKY = OPERACIA_DEGRESIVNE_VRTAT(7)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_POSUV = OPERACIA_DEGRESIVNE_VRTAT(8)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_GROUP_BOX_NAVRATOVA_ROVINA = OPERACIA_DEGRESIVNE_VRTAT(9)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_RADIOBUTTON_PREJAZD_V_ROVINE_PREJAZDU = OPERACIA_DEGRESIVNE_VRTAT(10)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_RADIOBUTTON_PREJAZD_V_ROVINE_REFERENCNEJ = OPERACIA_DEGRESIVNE_VRTAT(11)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_OTVORY = OPERACIA_DEGRESIVNE_VRTAT(12)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_BUTTON_OK = OPERACIA_DEGRESIVNE_VRTAT(13)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_BUTTON_ZRUSIT = OPERACIA_DEGRESIVNE_VRTAT(14)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_TEXTBOX_NAZOV_OPERACIE = OPERACIA_DEGRESIVNE_VRTAT(15)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_MSG_CHYBAJU_SUR = OPERACIA_DEGRESIVNE_VRTAT(16)
        PREKLAD_OPERACIA_DEGRESIVNE_VRTAT_LABEL_ODMERIAVACIA_ROVINA = OPERACIA_DEGRESIVNE_VRTAT(17)

        '-----------------------------------------------------------OPERACIA ZAVITOVAT-------------------------------------

        NAZOV_FORMULARU = "[OPERACIA_ZAVITOVAT]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 21, so at least 22 elements.
        Dim OPERACIA_ZAVITOVAT() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_ZAVITOVAT = OPERACIA_ZAVITOVAT(1)
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_NAZOV_OPERACIE = OPERACIA_ZAVITOVAT(2)
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_ROVINA_PREJAZDU = OPERACIA_ZAVITOVAT(3)
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_ROVINA_REFERENCNA = OPERACIA_ZAVITOVAT(4)
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_CIELOVA_HLBKA = OPERACIA_ZAVITOVAT(5)
        PREKLAD_OPERACIA_ZAVITOVAT_CHECKBOX_S_CAS_VYDROV_NA_DNE = OPERACIA_ZAVITOVAT(6)
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_OTACKY = OPERACIA_ZAVITOVAT(7)
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_POSUV = OPERACIA_ZAVITOVAT(8)
        PREKLAD_OPERACIA_ZAVITOVAT_GROUP_BOX_NAVRATOVA_ROVINA = OPERACIA_ZAVITOVAT(9)
        PREKLAD_OPERACIA_ZAVITOVAT_RADIOBUTTON_PREJAZD_V_ROVINE_PREJAZDU = OPERACIA_ZAVITOVAT(10)
        PREKLAD_OPERACIA_ZAVITOVAT_RADIOBUTTON_PREJAZD_V_ROVINE_REFERENCNEJ = OPERACIA_ZAVITOVAT(11)
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_OTVORY = OPERACIA_ZAVITOVAT(12)
        PREKLAD_OPERACIA_ZAVITOVAT_BUTTON_OK = OPERACIA_ZAVITOVAT(13)
        PREKLAD_OPERACIA_ZAVITOVAT_BUTTON_ZRUSIT = OPERACIA_ZAVITOVAT(14)
        PREKLAD_OPERACIA_ZAVITOVAT_TEXTBOX_NAZOV_OPERACIE = OPERACIA_ZAVITOVAT(15)
        PREKLAD_OPERACIA_ZAVITOVAT_MSG_CHYBAJU_SUR = OPERACIA_ZAVITOVAT(16)
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_ODMERIAVACIA_ROVINA = OPERACIA_ZAVITOVAT(17)
        ' Indices 18 to 21 exist only in this record. The first 16 fields follow the same order as
        ' [OPERACIA_NAVRTAT].
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_DEFINICIA_STUPANIA = OPERACIA_ZAVITOVAT(18)
        PREKLAD_OPERACIA_ZAVITOVAT_RADIOBUTTON_STUPANIM = OPERACIA_ZAVITOVAT(19)
        PREKLAD_OPERACIA_ZAVITOVAT_RADIOBUTTON_POSUVOM = OPERACIA_ZAVITOVAT(20)
        PREKLAD_OPERACIA_ZAVITOVAT_LABEL_STUPANIE = OPERACIA_ZAVITOVAT(21)

        '---------------------------------------------------------OPERACIA FREZOVAT ROVINU------------------------------------------------

        NAZOV_FORMULARU = "[OPERACIA_FREZOVAT_ROVINU]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 34, so at least 35 elements.
        Dim OPERACIA_FREZOVAT_ROVINU() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_FREZOVAT_ROVINU = OPERACIA_FREZOVAT_ROVINU(1)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_NAZOV_OPERACIE = OPERACIA_FREZOVAT_ROVINU(2)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PROFILY = OPERACIA_FREZOVAT_ROVINU(3)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PRIEMER_NASTROJA = OPERACIA_FREZOVAT_ROVINU(4)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_OTACKY = OPERACIA_FREZOVAT_ROVINU(5)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_POSUV = OPERACIA_FREZOVAT_ROVINU(6)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PRISUV = OPERACIA_FREZOVAT_ROVINU(7)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROVINA_PREJAZDU = OPERACIA_FREZOVAT_ROVINU(8)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROVINA_STARTOVACIA = OPERACIA_FREZOVAT_ROVINU(9)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROVINA_CIELOVA = OPERACIA_FREZOVAT_ROVINU(10)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_HLBKA_ZABERU = OPERACIA_FREZOVAT_ROVINU(11)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROVINA_BEZPECNE_ZAREZANIE = OPERACIA_FREZOVAT_ROVINU(12)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_UHOL_RIADKOV = OPERACIA_FREZOVAT_ROVINU(13)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROZSTUP_RIADKOV = OPERACIA_FREZOVAT_ROVINU(14)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PREDLZENIE_NA_ZACIATKU = OPERACIA_FREZOVAT_ROVINU(15)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PREDLZENIE_NA_KONCI = OPERACIA_FREZOVAT_ROVINU(16)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_KRATKY_PREJAZD = OPERACIA_FREZOVAT_ROVINU(17)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_CHECKBOX_OPTIMALNE = OPERACIA_FREZOVAT_ROVINU(18)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_CHECKBOX_UCELIT_NA_ZONY = OPERACIA_FREZOVAT_ROVINU(19)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_CHECKBOX_NAPOJIT_PLYNULO = OPERACIA_FREZOVAT_ROVINU(20)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_BUTTON_OK = OPERACIA_FREZOVAT_ROVINU(21)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_BUTTON_ZRUSIT = OPERACIA_FREZOVAT_ROVINU(22)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_TEXTBOX_DEFAULT_NAME = OPERACIA_FREZOVAT_ROVINU(23)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_BUTTTON_DELETE = OPERACIA_FREZOVAT_ROVINU(24)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_BUTTTON_ADD = OPERACIA_FREZOVAT_ROVINU(25)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_CHYBA_PROFIL = OPERACIA_FREZOVAT_ROVINU(26)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_VYBER_PROFIL_PRE_ZMAZANIE = OPERACIA_FREZOVAT_ROVINU(27)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_NIEJE_VYBER_PROFILU = OPERACIA_FREZOVAT_ROVINU(28)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_UZ_JE_PRIDANY = OPERACIA_FREZOVAT_ROVINU(29)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_JE_NEUZATVORENY = OPERACIA_FREZOVAT_ROVINU(30)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA = OPERACIA_FREZOVAT_ROVINU(31)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_TAB_CONTROL_HLAVNE = OPERACIA_FREZOVAT_ROVINU(32)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_TAB_CONTROL_VYSKY_A_HLBKY = OPERACIA_FREZOVAT_ROVINU(33)
        PREKLAD_OPERACIA_FREZOVAT_ROVINU_TAB_CONTROL_RIADKY = OPERACIA_FREZOVAT_ROVINU(34)

        '----------------------------------------------------------DXF IMPORT--------------------------------------

        NAZOV_FORMULARU = "[DXF_IMPORT]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 9, so at least 10 elements.
        Dim dxf_import() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_DXF_IMPORT = dxf_import(1)
        PREKLAD_DXF_IMPORT_BUTTON_OTVORIT_DXF_SUBOR = dxf_import(2)
        PREKLAD_DXF_IMPORT_LABEL_NAZOV_GEOMETRIE = dxf_import(3)
        PREKLAD_DXF_IMPORT_BUTTON_OK = dxf_import(4)
        PREKLAD_DXF_IMPORT_BUTTON_ZRUSIT = dxf_import(5)
        PREKLAD_DXF_IMPORT_MSG_TEXT = dxf_import(6)
        PREKLAD_DXF_IMPORT_GRAFIKA_TEXT_NIEJE_SUBOR_DXF = dxf_import(7)
        PREKLAD_DXF_IMPORT_GRAFIKA_TEXT_NIEJE_ZIADNA_GEOMETRIA = dxf_import(8)
        PREKLAD_DXF_IMPORT_TEXTBOX_GEOMETRIA_NAZOV = dxf_import(9)

        '-----------------------------------------------------------VYSKY A HLBKI------------------------------------

        NAZOV_FORMULARU = "[VYSKY_A_HLBKY_LEGITIMITA]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 6, so at least 7 elements.
        Dim vysky_a_hlbky_legitimita() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_VYSKY_A_HLBKY_LEGITIMITA_MSG_CHYBA = vysky_a_hlbky_legitimita(1)
        PREKLAD_VYSKY_A_HLBKY_LEGITIMITA_MSG_PREJAZD_NESMIE_BYT_MENSI_AKO_START_HLBKA = vysky_a_hlbky_legitimita(2)
        PREKLAD_VYSKY_A_HLBKY_LEGITIMITA_MSG_PREJAZD_NESMIE_BYT_MENSI_AKO_CIELOVA_HLBKA = vysky_a_hlbky_legitimita(3)
        PREKLAD_VYSKY_A_HLBKY_LEGITIMITA_MSG_START_HLBKA_NESMIE_BYT_MENSIA_AKO_CIEL_HLBKA = vysky_a_hlbky_legitimita(4)
        PREKLAD_VYSKY_A_HLBKY_LEGITIMITA_MSG_BEZPECNE_ZAREZANIE_PRESAHUJE_PREJAZD = vysky_a_hlbky_legitimita(5)
        PREKLAD_VYSKY_A_HLBKY_LEGITIMITA_MSG_HLBKA_ZABERU_JE_NULOVA = vysky_a_hlbky_legitimita(6)

        '----------------------------------------------OPERACIA PROFILOVAT----------------------------------

        NAZOV_FORMULARU = "[OPERACIA_PROFILOVAT]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 65, so at least 66 elements. This is the second longest record in the
        ' file.
        Dim OPERACIA_PROFILOVAT() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_PROFILOVAT = OPERACIA_PROFILOVAT(1)
        PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_HLAVNE = OPERACIA_PROFILOVAT(2)
        PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_VYSKY_HLBKY = OPERACIA_PROFILOVAT(3)
        PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_NABEH_VYBEH = OPERACIA_PROFILOVAT(4)
        PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_DRAHA_BEZ_KOREKCIE = OPERACIA_PROFILOVAT(5)
        PREKLAD_OPERACIA_PROFILOVAT_TABCONTROL_PREJAZD = OPERACIA_PROFILOVAT(6)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_NAZOV_OPERACIE = OPERACIA_PROFILOVAT(7)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_STRATEGIA = OPERACIA_PROFILOVAT(8)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_REGISTER_KOREKCIE = OPERACIA_PROFILOVAT(9)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_PRIDAVOK_XY = OPERACIA_PROFILOVAT(10)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_PRIEMER_NASTROJA = OPERACIA_PROFILOVAT(11)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_OTACKY_VRETENA = OPERACIA_PROFILOVAT(12)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_POSUV = OPERACIA_PROFILOVAT(13)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_POSUV_Z = OPERACIA_PROFILOVAT(14)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_PREJAZDOVA_ROVINA_Z = OPERACIA_PROFILOVAT(15)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_STARTOVACIA_ROVINA = OPERACIA_PROFILOVAT(16)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_CIELOVA_HLBKA = OPERACIA_PROFILOVAT(17)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_HLBKA_ZABERU = OPERACIA_PROFILOVAT(18)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_BEZPECNE_ZAREZANIE_Z = OPERACIA_PROFILOVAT(19)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_MIESTO_ZACIATOK_CYKLU = OPERACIA_PROFILOVAT(20)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_TYP_NABEHU = OPERACIA_PROFILOVAT(21)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_TYP_VYBEHU = OPERACIA_PROFILOVAT(22)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_DRAHA_NABEH = OPERACIA_PROFILOVAT(23)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_DRAHA_VYBEH = OPERACIA_PROFILOVAT(24)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_UHOL = OPERACIA_PROFILOVAT(25)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_POLOMER = OPERACIA_PROFILOVAT(26)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_DLZKA = OPERACIA_PROFILOVAT(27)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_NABEH_KOLME_PRIBLIZENIE = OPERACIA_PROFILOVAT(28)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_PREDLZIT_START = OPERACIA_PROFILOVAT(29)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_PREDLZIT_KONIEC = OPERACIA_PROFILOVAT(30)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_PREJAZD_CEZ_UZATVORENIE = OPERACIA_PROFILOVAT(31)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_MINIMALNY_RADIUS_V_ROHU = OPERACIA_PROFILOVAT(32)
        PREKLAD_OPERACIA_PROFILOVAT_LABEL_KRATKY_PREJAZD_DO_VZDIALENOSTI = OPERACIA_PROFILOVAT(33)
        PREKLAD_OPERACIA_PROFILOVAT_CHECKBOX_SUSLEDNE = OPERACIA_PROFILOVAT(34)
        PREKLAD_OPERACIA_PROFILOVAT_CHECKBOX_S_KOREKCIOU = OPERACIA_PROFILOVAT(35)
        PREKLAD_OPERACIA_PROFILOVAT_CHECKBOX_POSPIRALE = OPERACIA_PROFILOVAT(36)
        PREKLAD_OPERACIA_PROFILOVAT_CHECKBOX_ROVNAKY_NABEH_VYBEH = OPERACIA_PROFILOVAT(37)
        PREKLAD_OPERACIA_PROFILOVAT_RADIOBUTON_STRANA_A = OPERACIA_PROFILOVAT(38)
        PREKLAD_OPERACIA_PROFILOVAT_RADIOBUTON_STRANA_B = OPERACIA_PROFILOVAT(39)
        PREKLAD_OPERACIA_PROFILOVAT_RADIOBUTON_PRACOVNYM_POSUVOM = OPERACIA_PROFILOVAT(40)
        PREKLAD_OPERACIA_PROFILOVAT_RADIOBUTON_RYCHLOPOSUVOM = OPERACIA_PROFILOVAT(41)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NABEH_ZIADEN = OPERACIA_PROFILOVAT(42)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NABEH_PLYNULO = OPERACIA_PROFILOVAT(43)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NABEH_KOLMICOU = OPERACIA_PROFILOVAT(44)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_ZACIATOK_NA_ZACIATKU = OPERACIA_PROFILOVAT(45)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIOM = OPERACIA_PROFILOVAT(46)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIOM = OPERACIA_PROFILOVAT(47)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIEJ_PRIAMKE = OPERACIA_PROFILOVAT(48)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIOM_OBLUKU = OPERACIA_PROFILOVAT(49)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIEJ_PRIAMKE = OPERACIA_PROFILOVAT(50)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIOM_OBLUKU = OPERACIA_PROFILOVAT(51)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_STRATEGIA_KAZDY_PROFIL_NARAZ = OPERACIA_PROFILOVAT(52)
        PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_STRATEGIA_CO_ZABER_TO_PROFIL = OPERACIA_PROFILOVAT(53)
        PREKLAD_OPERACIA_PROFILOVAT_GROUPBOX_TYP_KRATKEHO_PREJAZDU = OPERACIA_PROFILOVAT(54)
        PREKLAD_OPERACIA_PROFILOVAT_BUTTTON_PRIDAT_PROFIL = OPERACIA_PROFILOVAT(55)
        PREKLAD_OPERACIA_PROFILOVAT_BUTTTON_ZAMAZAT_PROFIL = OPERACIA_PROFILOVAT(56)
        PREKLAD_OPERACIA_PROFILOVAT_BUTTTON_OK = OPERACIA_PROFILOVAT(57)
        PREKLAD_OPERACIA_PROFILOVAT_BUTTTON_ZRUSIT = OPERACIA_PROFILOVAT(58)
        PREKLAD_OPERACIA_PROFILOVAT_TEXTBOX_NAZOV_INSTRUKCIE = OPERACIA_PROFILOVAT(59)
        PREKLAD_OPERACIA_PROFILOVAT_MSG_CHYBA_PROFIL = OPERACIA_PROFILOVAT(60)
        PREKLAD_OPERACIA_PROFILOVAT_MSG_VYBER_PROFIL_PRE_ZMAZANIE = OPERACIA_PROFILOVAT(61)
        PREKLAD_OPERACIA_PROFILOVAT_MSG_NIEJE_VYBER_PROFILU = OPERACIA_PROFILOVAT(62)
        PREKLAD_OPERACIA_PROFILOVAT_MSG_UZ_JE_PRIDANY = OPERACIA_PROFILOVAT(63)
        PREKLAD_OPERACIA_PROFILOVAT_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA = OPERACIA_PROFILOVAT(64)
        PREKLAD_OPERACIA_PROFILOVAT_MSG_PRI_REZIME_BEZ_KOREKCIE_NIEJE_MOZNA_VOLBA_BEZ_NABEHU = OPERACIA_PROFILOVAT(65)

        '-----------------------------------------------------OPERACIA DRAZKA-------------------------------------

        NAZOV_FORMULARU = "[OPERACIA_FREZOVAT_DRAZKU]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 36, so at least 37 elements.
        Dim OPERACIA_DRAZKA() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_DRAZKA = OPERACIA_DRAZKA(1)
        PREKLAD_OPERACIA_DRAZKA_TABCONTROL_HLAVNE = OPERACIA_DRAZKA(2)
        PREKLAD_OPERACIA_DRAZKA_TABCONTROL_VYSKY_A_HLBKY = OPERACIA_DRAZKA(3)
        PREKLAD_OPERACIA_DRAZKA_TABCONTROL_STARTY_A_KONCE = OPERACIA_DRAZKA(4)
        PREKLAD_OPERACIA_DRAZKA_LABEL_NAZOV_OPERACIE = OPERACIA_DRAZKA(5)
        PREKLAD_OPERACIA_DRAZKA_LABEL_PROFILY = OPERACIA_DRAZKA(6)
        PREKLAD_OPERACIA_DRAZKA_LABEL_STRATEGIA = OPERACIA_DRAZKA(7)
        PREKLAD_OPERACIA_DRAZKA_LABEL_PRIEMER_NASTROJA = OPERACIA_DRAZKA(8)
        PREKLAD_OPERACIA_DRAZKA_LABEL_OTACKY = OPERACIA_DRAZKA(9)
        PREKLAD_OPERACIA_DRAZKA_LABEL_POSUV = OPERACIA_DRAZKA(10)
        PREKLAD_OPERACIA_DRAZKA_LABEL_PRISUV = OPERACIA_DRAZKA(11)
        PREKLAD_OPERACIA_DRAZKA_LABEL_POSUV_SPAT = OPERACIA_DRAZKA(12)
        PREKLAD_OPERACIA_DRAZKA_LABEL_PREJAZD = OPERACIA_DRAZKA(13)
        PREKLAD_OPERACIA_DRAZKA_LABEL_STARTOVACIA_Z = OPERACIA_DRAZKA(14)
        PREKLAD_OPERACIA_DRAZKA_LABEL_CIELOVA_Z = OPERACIA_DRAZKA(15)
        PREKLAD_OPERACIA_DRAZKA_LABEL_HLBKA_ZABERU = OPERACIA_DRAZKA(16)
        PREKLAD_OPERACIA_DRAZKA_LABEL_Z_DO_ZABERU = OPERACIA_DRAZKA(17)
        PREKLAD_OPERACIA_DRAZKA_LABEL_PREDLZIT_START = OPERACIA_DRAZKA(18)
        PREKLAD_OPERACIA_DRAZKA_LABEL_PREDLZIT_KONIEC = OPERACIA_DRAZKA(19)
        PREKLAD_OPERACIA_DRAZKA_RADIOBUTTON_STRANA_A = OPERACIA_DRAZKA(20)
        PREKLAD_OPERACIA_DRAZKA_RADIOBUTTON_STRANA_B = OPERACIA_DRAZKA(21)
        PREKLAD_OPERACIA_DRAZKA_COMBOBOX_OBYCAJNE = OPERACIA_DRAZKA(22)
        PREKLAD_OPERACIA_DRAZKA_COMBOBOX_PO_SPIRALE = OPERACIA_DRAZKA(23)
        PREKLAD_OPERACIA_DRAZKA_COMBOBOX_ZIG_ZAG_PLYNULO = OPERACIA_DRAZKA(24)
        PREKLAD_OPERACIA_DRAZKA_COMBOBOX_ZIG_ZAG_ZAREZAT_START_A_KONIEC = OPERACIA_DRAZKA(25)
        PREKLAD_OPERACIA_DRAZKA_COMBOBOX_TAM_NORMALNE_SPAT_POSUVOM2 = OPERACIA_DRAZKA(26)
        PREKLAD_OPERACIA_DRAZKA_BUTTON_PRIDAJ_PROFIL = OPERACIA_DRAZKA(27)
        PREKLAD_OPERACIA_DRAZKA_BUTTON_ZMAZ_PROFIL = OPERACIA_DRAZKA(28)
        PREKLAD_OPERACIA_DRAZKA_BUTTON_OK = OPERACIA_DRAZKA(29)
        PREKLAD_OPERACIA_DRAZKA_BUTTON_ZRUSIT = OPERACIA_DRAZKA(30)
        PREKLAD_OPERACIA_DRAZKA_TEXTBOX_NAZOV_OPERACIE = OPERACIA_DRAZKA(31)
        PREKLAD_OPERACIA_DRAZKA_MSG_CHYBA_PROFIL = OPERACIA_DRAZKA(32)
        PREKLAD_OPERACIA_DRAZKA_MSG_VYBER_PROFIL_PRE_ZMAZANIE = OPERACIA_DRAZKA(33)
        PREKLAD_OPERACIA_DRAZKA_MSG_NIEJE_VYBER_PROFILU = OPERACIA_DRAZKA(34)
        PREKLAD_OPERACIA_DRAZKA_MSG_UZ_JE_PRIDANY = OPERACIA_DRAZKA(35)
        PREKLAD_OPERACIA_DRAZKA_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA = OPERACIA_DRAZKA(36)

        '---------------------------------------------------OPERACIA DRAZKA WAVE-------------------------------------

        NAZOV_FORMULARU = "[OPERACIA_FREZOVAT_DRAZKU_WAVE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 44, so at least 45 elements.
        Dim OPERACIA_DRAZKA_WAVE() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_DRAZKA_WAVE = OPERACIA_DRAZKA_WAVE(1)
        PREKLAD_OPERACIA_DRAZKA_WAVE_TABCONTROL_HLAVNE = OPERACIA_DRAZKA_WAVE(2)
        PREKLAD_OPERACIA_DRAZKA_WAVE_TABCONTROL_VYSKY_A_HLBKY = OPERACIA_DRAZKA_WAVE(3)
        PREKLAD_OPERACIA_DRAZKA_WAVE_TABCONTROL_STARTY_A_KONCE = OPERACIA_DRAZKA_WAVE(4)
        PREKLAD_OPERACIA_DRAZKA_WAVE_TABCONTROL_PARMATRE_DRAHY = OPERACIA_DRAZKA_WAVE(5)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PARMATRE_DRAHY = OPERACIA_DRAZKA_WAVE(6)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PROFILY = OPERACIA_DRAZKA_WAVE(7)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PRIDAVOK_XY = OPERACIA_DRAZKA_WAVE(8)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_SIRKA_DRAZKY = OPERACIA_DRAZKA_WAVE(9)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_ZABER_AP = OPERACIA_DRAZKA_WAVE(10)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_STUPANIE_SPIRALY = OPERACIA_DRAZKA_WAVE(11)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_ZABER_AP_SPIRALY = OPERACIA_DRAZKA_WAVE(12)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PERCENTO_POLOMERU_PRE_ZAREZANIE = OPERACIA_DRAZKA_WAVE(13)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PRIEMER_NASTROJA = OPERACIA_DRAZKA_WAVE(14)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_OTACKY_VRETENA = OPERACIA_DRAZKA_WAVE(15)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_POSUV = OPERACIA_DRAZKA_WAVE(16)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PRISUV = OPERACIA_DRAZKA_WAVE(17)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PREJAZD = OPERACIA_DRAZKA_WAVE(18)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_STARTOVACIA_Z = OPERACIA_DRAZKA_WAVE(19)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_CIELOVA_Z = OPERACIA_DRAZKA_WAVE(20)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_HLBKA_ZABERU = OPERACIA_DRAZKA_WAVE(21)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_BEZPECNE_ZAREZANIE_Z = OPERACIA_DRAZKA_WAVE(22)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PREDLZIT_START = OPERACIA_DRAZKA_WAVE(23)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_PREDLZIT_KONIEC = OPERACIA_DRAZKA_WAVE(24)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_POSUV_KU_DALSIEMU_ZABERU = OPERACIA_DRAZKA_WAVE(25)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_POLOMER_NABEHU = OPERACIA_DRAZKA_WAVE(26)
        PREKLAD_OPERACIA_DRAZKA_WAVE_LABEL_POLOMER_VYBEHU = OPERACIA_DRAZKA_WAVE(27)
        PREKLAD_OPERACIA_DRAZKA_WAVE_CHECKBOX_SUSLEDNE = OPERACIA_DRAZKA_WAVE(28)
        PREKLAD_OPERACIA_DRAZKA_WAVE_CHECKBOX_UCELIT_NA_ZONY = OPERACIA_DRAZKA_WAVE(29)
        PREKLAD_OPERACIA_DRAZKA_WAVE_CHECKBOX_MEDZIZABER_V_SPOJNICIACH = OPERACIA_DRAZKA_WAVE(30)
        PREKLAD_OPERACIA_DRAZKA_WAVE_CHECKBOX_NA_ZACIATKU_ZAREZAT_PO_SPIRALE = OPERACIA_DRAZKA_WAVE(31)
        PREKLAD_OPERACIA_DRAZKA_WAVE_GROUPBOX_SPIRALOVE_ZAREZANIE = OPERACIA_DRAZKA_WAVE(32)
        PREKLAD_OPERACIA_DRAZKA_WAVE_RADIOBUTTON_STRANA_A = OPERACIA_DRAZKA_WAVE(33)
        PREKLAD_OPERACIA_DRAZKA_WAVE_RADIOBUTTON_STRANA_B = OPERACIA_DRAZKA_WAVE(34)
        PREKLAD_OPERACIA_DRAZKA_WAVE_BUTTON_PRIDAJ_PROFIL = OPERACIA_DRAZKA_WAVE(35)
        PREKLAD_OPERACIA_DRAZKA_WAVE_BUTTON_ZMAZ_PROFIL = OPERACIA_DRAZKA_WAVE(36)
        PREKLAD_OPERACIA_DRAZKA_WAVE_BUTTON_OK = OPERACIA_DRAZKA_WAVE(37)
        PREKLAD_OPERACIA_DRAZKA_WAVE_BUTTON_ZRUSIT = OPERACIA_DRAZKA_WAVE(38)
        PREKLAD_OPERACIA_DRAZKA_WAVE_TEXTBOX_NAZOV_OPERACIE = OPERACIA_DRAZKA_WAVE(39)
        PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_CHYBA_PROFIL = OPERACIA_DRAZKA_WAVE(40)
        PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_VYBER_PROFIL_PRE_ZMAZANIE = OPERACIA_DRAZKA_WAVE(41)
        PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_NIEJE_VYBER_PROFILU = OPERACIA_DRAZKA_WAVE(42)
        PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_UZ_JE_PRIDANY = OPERACIA_DRAZKA_WAVE(43)
        PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA = OPERACIA_DRAZKA_WAVE(44)

        '----------------------------------------------------OPERACIA ZAPICH-----------------------------------

        NAZOV_FORMULARU = "[OPERACIA_FREZOVAT_ZAPICH]"
        ' The key is [OPERACIA_FREZOVAT_ZAPICH], while the variables are named
        ' PREKLAD_OPERACIA_ZAPICH_.
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 76, so at least 77 elements. This is the longest record in the file.
        Dim OPERACIA_ZAPICH() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_ZAPICH = OPERACIA_ZAPICH(1)
        PREKLAD_OPERACIA_ZAPICH_TABCONTROL_HLAVNE = OPERACIA_ZAPICH(2)
        PREKLAD_OPERACIA_ZAPICH_TABCONTROL_VYSKY_HLBKY = OPERACIA_ZAPICH(3)
        PREKLAD_OPERACIA_ZAPICH_TABCONTROL_NABEH_VYBEH = OPERACIA_ZAPICH(4)
        PREKLAD_OPERACIA_ZAPICH_TABCONTROL_DRAHA_BEZ_KOREKCIE = OPERACIA_ZAPICH(5)
        PREKLAD_OPERACIA_ZAPICH_TABCONTROL_PREJAZD = OPERACIA_ZAPICH(6)
        PREKLAD_OPERACIA_ZAPICH_LABEL_NAZOV_OPERACIE = OPERACIA_ZAPICH(7)
        PREKLAD_OPERACIA_ZAPICH_LABEL_STRATEGIA = OPERACIA_ZAPICH(8)
        PREKLAD_OPERACIA_ZAPICH_LABEL_REGISTER_KOREKCIE = OPERACIA_ZAPICH(9)
        PREKLAD_OPERACIA_ZAPICH_LABEL_PRIDAVOK_XY = OPERACIA_ZAPICH(10)
        PREKLAD_OPERACIA_ZAPICH_LABEL_PRIEMER_NASTROJA = OPERACIA_ZAPICH(11)
        PREKLAD_OPERACIA_ZAPICH_LABEL_OTACKY_VRETENA = OPERACIA_ZAPICH(12)
        PREKLAD_OPERACIA_ZAPICH_LABEL_POSUV = OPERACIA_ZAPICH(13)
        PREKLAD_OPERACIA_ZAPICH_LABEL_POSUV_Z = OPERACIA_ZAPICH(14)
        PREKLAD_OPERACIA_ZAPICH_LABEL_PREJAZDOVA_ROVINA_Z = OPERACIA_ZAPICH(15)
        PREKLAD_OPERACIA_ZAPICH_LABEL_STARTOVACIA_ROVINA = OPERACIA_ZAPICH(16)
        PREKLAD_OPERACIA_ZAPICH_LABEL_CIELOVA_HLBKA = OPERACIA_ZAPICH(17)
        PREKLAD_OPERACIA_ZAPICH_LABEL_HLBKA_ZABERU = OPERACIA_ZAPICH(18)
        PREKLAD_OPERACIA_ZAPICH_LABEL_BEZPECNE_ZAREZANIE_Z = OPERACIA_ZAPICH(19)
        PREKLAD_OPERACIA_ZAPICH_LABEL_MIESTO_ZACIATOK_CYKLU = OPERACIA_ZAPICH(20)
        PREKLAD_OPERACIA_ZAPICH_LABEL_TYP_NABEHU = OPERACIA_ZAPICH(21)
        PREKLAD_OPERACIA_ZAPICH_LABEL_TYP_VYBEHU = OPERACIA_ZAPICH(22)
        PREKLAD_OPERACIA_ZAPICH_LABEL_DRAHA_NABEH = OPERACIA_ZAPICH(23)
        PREKLAD_OPERACIA_ZAPICH_LABEL_DRAHA_VYBEH = OPERACIA_ZAPICH(24)
        PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_UHOL = OPERACIA_ZAPICH(25)
        PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_POLOMER = OPERACIA_ZAPICH(26)
        PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_DLZKA = OPERACIA_ZAPICH(27)
        PREKLAD_OPERACIA_ZAPICH_LABEL_NABEH_KOLME_PRIBLIZENIE = OPERACIA_ZAPICH(28)
        PREKLAD_OPERACIA_ZAPICH_LABEL_PREDLZIT_START = OPERACIA_ZAPICH(29)
        PREKLAD_OPERACIA_ZAPICH_LABEL_PREDLZIT_KONIEC = OPERACIA_ZAPICH(30)
        PREKLAD_OPERACIA_ZAPICH_LABEL_PREJAZD_CEZ_UZATVORENIE = OPERACIA_ZAPICH(31)
        PREKLAD_OPERACIA_ZAPICH_LABEL_MINIMALNY_RADIUS_V_ROHU = OPERACIA_ZAPICH(32)
        PREKLAD_OPERACIA_ZAPICH_LABEL_KRATKY_PREJAZD_DO_VZDIALENOSTI = OPERACIA_ZAPICH(33)
        ' Indices 1 to 33 follow the same order as in [OPERACIA_PROFILOVAT]. The seven labels at
        ' 34 to 40 exist only here, so every check box, radio button and combo box text below sits
        ' at a higher index than its counterpart in that record.
        PREKLAD_OPERACIA_ZAPICH_LABEL_TYP_DEFINICIE_VYSOK = OPERACIA_ZAPICH(34)
        PREKLAD_OPERACIA_ZAPICH_LABEL_ODMERIAVECIA_Z = OPERACIA_ZAPICH(35)
        PREKLAD_OPERACIA_ZAPICH_LABEL_VZDIALENOST_OD_ODMERIAVACIEJ = OPERACIA_ZAPICH(36)
        PREKLAD_OPERACIA_ZAPICH_LABEL_SIRKA_DRAZKY = OPERACIA_ZAPICH(37)
        PREKLAD_OPERACIA_ZAPICH_LABEL_PRIDAVOK_HORNY = OPERACIA_ZAPICH(38)
        PREKLAD_OPERACIA_ZAPICH_LABEL_PRIDAVOK_DOLNY = OPERACIA_ZAPICH(39)
        PREKLAD_OPERACIA_ZAPICH_LABEL_DLZKA_OSTRIA = OPERACIA_ZAPICH(40)
        ' This record has no spiral check box, unlike [OPERACIA_PROFILOVAT] at index 36. As a
        ' result, the shift against that record is not constant from here on.
        PREKLAD_OPERACIA_ZAPICH_CHECKBOX_SUSLEDNE = OPERACIA_ZAPICH(41)
        PREKLAD_OPERACIA_ZAPICH_CHECKBOX_S_KOREKCIOU = OPERACIA_ZAPICH(42)
        PREKLAD_OPERACIA_ZAPICH_CHECKBOX_ROVNAKY_NABEH_VYBEH = OPERACIA_ZAPICH(43)
        PREKLAD_OPERACIA_ZAPICH_RADIOBUTON_STRANA_A = OPERACIA_ZAPICH(44)
        PREKLAD_OPERACIA_ZAPICH_RADIOBUTON_STRANA_B = OPERACIA_ZAPICH(45)
        PREKLAD_OPERACIA_ZAPICH_RADIOBUTON_PRACOVNYM_POSUVOM = OPERACIA_ZAPICH(46)
        PREKLAD_OPERACIA_ZAPICH_RADIOBUTON_RYCHLOPOSUVOM = OPERACIA_ZAPICH(47)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NABEH_ZIADEN = OPERACIA_ZAPICH(48)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NABEH_PLYNULO = OPERACIA_ZAPICH(49)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NABEH_KOLMICOU = OPERACIA_ZAPICH(50)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_ZACIATOK_NA_ZACIATKU = OPERACIA_ZAPICH(51)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJDLHSIOM = OPERACIA_ZAPICH(52)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJKRATSIOM = OPERACIA_ZAPICH(53)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJDLHSIEJ_PRIAMKE = OPERACIA_ZAPICH(54)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJDLHSIOM_OBLUKU = OPERACIA_ZAPICH(55)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJKRATSIEJ_PRIAMKE = OPERACIA_ZAPICH(56)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_NA_NAJKRATSIOM_OBLUKU = OPERACIA_ZAPICH(57)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_STRATEGIA_KAZDY_PROFIL_NARAZ = OPERACIA_ZAPICH(58)
        PREKLAD_OPERACIA_ZAPICH_COMBOBOX_STRATEGIA_CO_ZABER_TO_PROFIL = OPERACIA_ZAPICH(59)
        PREKLAD_OPERACIA_ZAPICH_GROUPBOX_TYP_KRATKEHO_PREJAZDU = OPERACIA_ZAPICH(60)
        PREKLAD_OPERACIA_ZAPICH_BUTTTON_PRIDAT_PROFIL = OPERACIA_ZAPICH(61)
        PREKLAD_OPERACIA_ZAPICH_BUTTTON_ZAMAZAT_PROFIL = OPERACIA_ZAPICH(62)
        PREKLAD_OPERACIA_ZAPICH_BUTTTON_OK = OPERACIA_ZAPICH(63)
        PREKLAD_OPERACIA_ZAPICH_BUTTTON_ZRUSIT = OPERACIA_ZAPICH(64)
        PREKLAD_OPERACIA_ZAPICH_TEXTBOX_NAZOV_INSTRUKCIE = OPERACIA_ZAPICH(65)
        PREKLAD_OPERACIA_ZAPICH_MSG_CHYBA_PROFIL = OPERACIA_ZAPICH(66)
        PREKLAD_OPERACIA_ZAPICH_MSG_VYBER_PROFIL_PRE_ZMAZANIE = OPERACIA_ZAPICH(67)
        PREKLAD_OPERACIA_ZAPICH_MSG_NIEJE_VYBER_PROFILU = OPERACIA_ZAPICH(68)
        PREKLAD_OPERACIA_ZAPICH_MSG_UZ_JE_PRIDANY = OPERACIA_ZAPICH(69)
        PREKLAD_OPERACIA_ZAPICH_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA = OPERACIA_ZAPICH(70)
        PREKLAD_OPERACIA_ZAPICH_MSG_PREJAZD_JE_MENSI_NEZ_ODMERIAVACIA = OPERACIA_ZAPICH(71)
        PREKLAD_OPERACIA_ZAPICH_MSG_OSTRIE_NASTROJA_JE_VACSIE_AKO_SIRKA_DRAZKY = OPERACIA_ZAPICH(72)
        PREKLAD_OPERACIA_ZAPICH_MSG_PRVY_ZABER_PRESAHUJE_ODMERIAVACIU_ROVINU = OPERACIA_ZAPICH(73)
        PREKLAD_OPERACIA_ZAPICH_MSG_POSLEDNY_ZABER_PRESAHUJE_ODMERIAVACIU_ROVINU = OPERACIA_ZAPICH(74)
        PREKLAD_OPERACIA_ZAPICH_MSG_DLZKA_OSTRIA_JE_MENSIA_AKO_ZABER = OPERACIA_ZAPICH(75)
        PREKLAD_OPERACIA_ZAPICH_MSG_PRI_REZIME_BEZ_KOREKCIE_NIEJE_MOZNA_VOLBA_BEZ_NABEHU = OPERACIA_ZAPICH(76)

        '-------------------------------------------------OPERACIA FREZOVAT ZAVIT------------------------------------------------

        NAZOV_FORMULARU = "[OPERACIA_FREZOVAT_ZAVIT]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 32, so at least 33 elements.
        Dim Freuc_op_zavit_op() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_FREZOVAT_ZAVIT = Freuc_op_zavit_op(1)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_TAB_CONTROL_HLAVNE = Freuc_op_zavit_op(2)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_TAB_CONTROL_VYSKY_HLBKY = Freuc_op_zavit_op(3)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_TAB_CONTROL_OTACKY_POSUV = Freuc_op_zavit_op(4)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_NAZOV_OPERACIE = Freuc_op_zavit_op(5)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_VELKY_PRIEMER_ZAV = Freuc_op_zavit_op(6)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_MALY_PRIEMER_ZAV = Freuc_op_zavit_op(7)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_STUPANIE_ZAV = Freuc_op_zavit_op(8)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_PRIEMER_NASTROJA = Freuc_op_zavit_op(9)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_POCET_STUPANI = Freuc_op_zavit_op(10)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_REGISTER_KOREKCIE = Freuc_op_zavit_op(11)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_PREJAZD = Freuc_op_zavit_op(12)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_START_Z = Freuc_op_zavit_op(13)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_CIEL_Z = Freuc_op_zavit_op(14)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_STARTOVACI_UHOL = Freuc_op_zavit_op(15)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_NABEH_XY = Freuc_op_zavit_op(16)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_OTACKY = Freuc_op_zavit_op(17)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_POSUV = Freuc_op_zavit_op(18)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_POSUV_ZAREZANIA = Freuc_op_zavit_op(19)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_POSUV_PREJAZDU = Freuc_op_zavit_op(20)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_GROUPBOX_VNUTORNY_VONKAJSI = Freuc_op_zavit_op(21)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_GROUPBOX_PRAVY_LAVY = Freuc_op_zavit_op(22)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_RADIOBUTTON_VNUTORNY = Freuc_op_zavit_op(23)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_RADIOBUTTON_VONKAJSI = Freuc_op_zavit_op(24)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_RADIOBUTTON_PRAVY = Freuc_op_zavit_op(25)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_RADIOBUTTON_LAVY = Freuc_op_zavit_op(26)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_CHECKBOX_S_KOREKCIOU = Freuc_op_zavit_op(27)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_CHECKBOX_ZACAT_ZOSPODU = Freuc_op_zavit_op(28)
        ' Cancel is at 29 and OK at 30, the reverse of the neighbouring operation records.
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_BUTTON_ZRUSIT = Freuc_op_zavit_op(29)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_BUTTON_OK = Freuc_op_zavit_op(30)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_MSG_NIEJE_SURADNICA = Freuc_op_zavit_op(31)
        PREKLAD_OPERACIA_FREZOVAT_ZAVIT_MSG_NIEJE_VYBER_PRE_ZMAZANIE = Freuc_op_zavit_op(32)

        '---------------------------------------------------------GENEROVANIE NC KODU------------------------------------


        NAZOV_FORMULARU = "[GENEROVAT_NC_KOD]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 8, so at least 9 elements.
        Dim generovanie_NC_KODU_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_CNC_VYSTUP = generovanie_NC_KODU_pole(1)
        PREKLAD_CNC_VYSTUP_LABEL_POSTUP = generovanie_NC_KODU_pole(2)
        PREKLAD_CNC_VYSTUP_GROUPBOX_SYNTAX_CNC_KODU = generovanie_NC_KODU_pole(3)
        PREKLAD_CNC_VYSTUP_BUTTON_ZRUSIT = generovanie_NC_KODU_pole(4)
        PREKLAD_CNC_VYSTUP_BUTTON_OK = generovanie_NC_KODU_pole(5)
        PREKLAD_CNC_VYSTUP_MSG_NIEJE_POSTUP = generovanie_NC_KODU_pole(6)
        PREKLAD_CNC_VYSTUP_CHECKBOX_HIGHLIGHT_SYNTAX = generovanie_NC_KODU_pole(7)
        PREKLAD_CNC_VYSTUP_CHECKBOX_3D_SIMULATOR = generovanie_NC_KODU_pole(8)

        '----------------------------------------------------------------ZAVADZAM POSTUP (OBRABACI NASTROJ)--------------------------------------------


        NAZOV_FORMULARU = "[ZAVADZAM_POSTUP]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 20, so at least 21 elements.
        Dim ZAVADZAM_POSTUP_text As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ZAVADZAM_POSTUP = ZAVADZAM_POSTUP_text(1)
        PREKLAD_ZAVADZAM_POSTUP_VRTACI_NASTROJ = ZAVADZAM_POSTUP_text(2)
        PREKLAD_ZAVADZAM_POSTUP_ZAVITNIK = ZAVADZAM_POSTUP_text(3)
        PREKLAD_ZAVADZAM_POSTUP_VALCOVA_FREZA = ZAVADZAM_POSTUP_text(4)
        PREKLAD_ZAVADZAM_POSTUP_FT_T = ZAVADZAM_POSTUP_text(5)
        PREKLAD_ZAVADZAM_POSTUP_FREZA_NA_ZAVIT = ZAVADZAM_POSTUP_text(6)
        PREKLAD_ZAVADZAM_POSTUP_POLOTOVAR = ZAVADZAM_POSTUP_text(7)
        PREKLAD_ZAVADZAM_POSTUP_VRTANIE = ZAVADZAM_POSTUP_text(8)
        PREKLAD_ZAVADZAM_POSTUP_NAVRTAVANIE = ZAVADZAM_POSTUP_text(9)
        PREKLAD_ZAVADZAM_POSTUP_ZAVITOVANIE = ZAVADZAM_POSTUP_text(10)
        PREKLAD_ZAVADZAM_POSTUP_FREZOVANIE_ROVINY = ZAVADZAM_POSTUP_text(11)
        PREKLAD_ZAVADZAM_POSTUP_PROFILOVANIE = ZAVADZAM_POSTUP_text(12)
        PREKLAD_ZAVADZAM_POSTUP_FREZOVAT_DRAZKU = ZAVADZAM_POSTUP_text(13)
        PREKLAD_ZAVADZAM_POSTUP_DRAZKA_WAVE = ZAVADZAM_POSTUP_text(14)
        PREKLAD_ZAVADZAM_POSTUP_FREZOVAT_ZAPICH = ZAVADZAM_POSTUP_text(15)
        PREKLAD_ZAVADZAM_POSTUP_FREZOVANIE_ZAVITU = ZAVADZAM_POSTUP_text(16)
        PREKLAD_ZAVADZAM_POSTUP_LABEL_POSTUP = ZAVADZAM_POSTUP_text(17)
        PREKLAD_ZAVADZAM_POSTUP_LABEL_OPERACIA = ZAVADZAM_POSTUP_text(18)
        ' The two texts for the row-milling operations come after the two label texts at 17 and
        ' 18, not next to the other operation names at 8 to 16.
        PREKLAD_ZAVADZAM_POSTUP_RIADKOVANIE_HRANY = ZAVADZAM_POSTUP_text(19)
        PREKLAD_ZAVADZAM_POSTUP_RIADKOVANIE_ZAOBLENIA = ZAVADZAM_POSTUP_text(20)

        '-------------------------------------------------------STAVOVY RIADOK------------------------------------------------

        NAZOV_FORMULARU = "[STAVOVY_RIADOK]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 3, so at least 4 elements.
        Dim stav_ver_texty() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_STAVOVY_RIADOK_BODY = stav_ver_texty(1)
        PREKLAD_STAVOVY_RIADOK_USECKY = stav_ver_texty(2)
        PREKLAD_STAVOVY_RIADOK_OBLUKY = stav_ver_texty(3)

        '--------------------------------------------------------KRUZNICA TROMA BODMI------------------------------------------------

        NAZOV_FORMULARU = "[KRUZNICA_TROMA_BODMI]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 17, so at least 18 elements.
        Dim kruic_3120_text() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OBLUK_TROMA_BODMI = kruic_3120_text(1)
        PREKLAD_OBLUK_TROMA_BODMI_BUTTON_DEFINUJ_START_BOD = kruic_3120_text(2)
        PREKLAD_OBLUK_TROMA_BODMI_BUTTON_DEFINUJ_BOD_NA_OBLUKU = kruic_3120_text(3)
        PREKLAD_OBLUK_TROMA_BODMI_BUTTON_DEFINUJ_KONCOVY_BOD = kruic_3120_text(4)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_ORIENTACIA = kruic_3120_text(5)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_VACSI_AKO_180_ST = kruic_3120_text(6)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_START_ANGLE = kruic_3120_text(7)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_ARC_ANGLE = kruic_3120_text(8)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_RADIUS = kruic_3120_text(9)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_SURADNICE = kruic_3120_text(10)
        PREKLAD_OBLUK_TROMA_BODMI_BUTTON_ZRUSIT = kruic_3120_text(11)
        PREKLAD_OBLUK_TROMA_BODMI_BUTTON_OK = kruic_3120_text(12)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_ANO = kruic_3120_text(13)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_NIE = kruic_3120_text(14)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_SMER_HOD_RUC = kruic_3120_text(15)
        PREKLAD_OBLUK_TROMA_BODMI_LABEL_PROTI_SMER_HOD_RUC = kruic_3120_text(16)
        PREKLAD_OBLUK_TROMA_BODMI_MSG_BOX_ZLE_BODY = kruic_3120_text(17)

        '----------------------------------------------KRUZNICA STREDOM A START BODOM----------------------------------------

        NAZOV_FORMULARU = "[KRUZNICA_STREDOM_A_START_BODOM]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 12, so at least 13 elements.
        Dim kruic_3121_text() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OBLUK_STREDOM_A_START_BODOM = kruic_3121_text(1)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_BUTTON_DEFINUJ_PARAMETRE = kruic_3121_text(2)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_LABEL_START_POINT = kruic_3121_text(3)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_LABEL_CENTER_POINT = kruic_3121_text(4)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_GROUPBOX_ORIENTACIA = kruic_3121_text(5)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_GROUPBOX_DEFINICIA = kruic_3121_text(6)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_SMER_HOD_RUC = kruic_3121_text(7)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_PROTISMER_HOD_RUC = kruic_3121_text(8)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_DLZKOV = kruic_3121_text(9)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_UHLOM = kruic_3121_text(10)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_BUTTON_ZRUSIT = kruic_3121_text(11)
        PREKLAD_OBLUK_STREDOM_A_START_BODOM_BUTTON_OK = kruic_3121_text(12)

        '---------------------------------------N HRAN---------------------------------------------

        NAZOV_FORMULARU = "[N_HRAN]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 9, so at least 10 elements.
        Dim N_HRAN_PRE_KRESLENIE As String() = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_N_UHOLNIK = N_HRAN_PRE_KRESLENIE(1)
        PREKLAD_N_UHOLNIK_POCET_HRAN = N_HRAN_PRE_KRESLENIE(2)
        PREKLAD_N_UHOLNIK_CHECKBOX_VLOZIT_VNUTORNY_OBLUK = N_HRAN_PRE_KRESLENIE(3)
        PREKLAD_N_UHOLNIK_CHECKBOX_VLOZIT_VONKAJSI_OBLUK = N_HRAN_PRE_KRESLENIE(4)
        PREKLAD_N_UHOLNIK_BUTTON_ZRUS = N_HRAN_PRE_KRESLENIE(5)
        PREKLAD_N_UHOLNIK_KRESLENIE_VYBER_STRED = N_HRAN_PRE_KRESLENIE(6)
        PREKLAD_N_UHOLNIK_KRESLENIE_VYBER_VRCHOL = N_HRAN_PRE_KRESLENIE(7)
        PREKLAD_N_UHOLNIK_KRESLENIE_VYBER_STRED_BOD_STRANY = N_HRAN_PRE_KRESLENIE(8)
        PREKLAD_N_UHOLNIK_KRELSENIE_ALTERANTIVNA_DEFINICIA = N_HRAN_PRE_KRESLENIE(9)

        '-----------------------------------------------DETEGOVANE BODY------------------------------------------

        NAZOV_FORMULARU = "[DETEGOVANE_BODY]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 6, so at least 7 elements.
        Dim Detegovane_body_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")


        PREKLAD_DETEGOVANE_PRVKY_BOD = Detegovane_body_pole(1)
        PREKLAD_DETEGOVANE_PRVKY_USECKA = Detegovane_body_pole(2)
        PREKLAD_DETEGOVANE_PRVKY_OBLUK = Detegovane_body_pole(3)
        PREKLAD_DETEGOVANE_PRVKY_PRIESECNIK_PRIAMKA_PRIAMKA = Detegovane_body_pole(4)
        PREKLAD_DETEGOVANE_PRVKY_PRIESECNIK_PRIAMKA_KRUH = Detegovane_body_pole(5)
        PREKLAD_DETEGOVANE_PRVKY_PRIESECNIK_KRUH_KRUH = Detegovane_body_pole(6)

        '-----------------------------------------------GRID SETTING------------------------------------------

        NAZOV_FORMULARU = "[GRID_SETTING]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 17, so at least 18 elements.
        Dim Settings_Grid_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_GRID_SETTING = Settings_Grid_pole(1)
        PREKLAD_GRID_SETTING_FARBA_RAMCEKU = Settings_Grid_pole(2)
        PREKLAD_GRID_SETTING_FARBA_VYPLN = Settings_Grid_pole(3)
        PREKLAD_GRID_SETTING_FARBA_TEXTU = Settings_Grid_pole(4)
        PREKLAD_GRID_SETTING_FARBA_ZAMERIAVAC = Settings_Grid_pole(5)
        PREKLAD_GRID_SETTING_TLACIDLO_ZRUS = Settings_Grid_pole(6)
        PREKLAD_GRID_SETTING_TLACIDLO_OK = Settings_Grid_pole(7)
        PREKLAD_GRID_SETTING_MRIEZKA_GROUP_BOX = Settings_Grid_pole(8)
        PREKLAD_GRID_SETTING_CHECKBOX_VLASTNA_MRIEZKA = Settings_Grid_pole(9)
        PREKLAD_GRID_SETTING_BUTTON_DEFINUJ_BOD = Settings_Grid_pole(10)
        PREKLAD_GRID_SETTING_LABEL_NAZOV_GRIDU = Settings_Grid_pole(11)
        PREKLAD_GRID_SETTING_LABEL_UHOL_GRIDU = Settings_Grid_pole(12)
        PREKLAD_GRID_SETTING_LABEL_VELKOST_BUNKY_X = Settings_Grid_pole(13)
        PREKLAD_GRID_SETTING_LABEL_VELKOST_BUNKY_Y = Settings_Grid_pole(14)
        PREKLAD_GRID_SETTING_LABEL_FARBA_GRIDU = Settings_Grid_pole(15)
        PREKLAD_GRID_SETTING_BUTTON_PRIPOJIT_GRID = Settings_Grid_pole(16)
        PREKLAD_GRID_SETTING_MSG_BOX_NEPLATNE_PARAMETRE = Settings_Grid_pole(17)

        '------------------------------------------------------HYSTORIA FORM------------------------------------------

        NAZOV_FORMULARU = "[HYSTORIA_FORM]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 5, so at least 6 elements.
        Dim Hystoria_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_HYSTORIA = Hystoria_pole(1)
        PREKLAD_HYSTORIA_BUTTON_CANCEL = Hystoria_pole(2)
        PREKLAD_HYSTORIA_BUTTON_OK = Hystoria_pole(3)
        PREKLAD_HYSTORIA_NOVY_PROJEKT = Hystoria_pole(4)
        PREKLAD_HYSTORIA_NACITANY_SUBOR = Hystoria_pole(5)

        '-------------------------------------------------DETEKOVANE KLIKOM FOMULAR----------------------------------------

        NAZOV_FORMULARU = "[DETEKOVANE_KLIKOM]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 2, so at least 3 elements.
        Dim Detekovane_klikom_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_DETEKOVANE_KLIKOM_FORMULAR_NAZOV = Detekovane_klikom_pole(1)
        PREKLAD_DETEKOVANE_KLIKOM_FORMULAR_BUTTON_OK = Detekovane_klikom_pole(2)

        '------------------------------------------------SAVE SPRITE-------------------------------------------

        NAZOV_FORMULARU = "[SAVE_SPRITE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 8, so at least 9 elements.
        Dim Save_sprite() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ULOZIT_SPRITE_FORMULAR_NAZOV = Save_sprite(1)
        PREKLAD_ULOZIT_SPRITE_LABEL_Z_BODU = Save_sprite(2)
        PREKLAD_ULOZIT_SPRITE_LABEL_TVORIACE_PRVKY = Save_sprite(3)
        PREKLAD_ULOZIT_SPRITE_LABEL_NAZOV_SKRIATKA = Save_sprite(4)
        PREKLAD_ULOZIT_SPRITE_BUTTON_SAVE = Save_sprite(5)
        PREKLAD_ULOZIT_SPRITE_BUTTON_ZRUSIT = Save_sprite(6)
        PREKLAD_ULOZIT_SPRITE_MSG_NIESU_VSTUPNE_OBJEKTY = Save_sprite(7)
        PREKLAD_ULOZIT_SPRITE_MSG_SUBOR_UZ_EXISTUJE = Save_sprite(8)

        '-----------------------------------------------INSERT SPRITE-------------------------------------------------

        NAZOV_FORMULARU = "[INSERT_SPRITE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 9, so at least 10 elements.
        Dim Insert_sprite() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NACITAJ_SPRITE_FORMULAR_NAZOV = Insert_sprite(1)
        PREKLAD_NACITAJ_SPRITE_LABEL_SELECT_POINT = Insert_sprite(2)
        PREKLAD_NACITAJ_SPRITE_LABEL_SPRITE_LIST = Insert_sprite(3)
        PREKLAD_NACITAJ_SPRITE_LABEL_UHOL = Insert_sprite(4)
        PREKLAD_NACITAJ_SPRITE_LABEL_MIERKA = Insert_sprite(5)
        PREKLAD_NACITAJ_SPRITE_LABEL_INKREMENT = Insert_sprite(6)
        PREKLAD_NACITAJ_SPRITE_BUTTON_OK = Insert_sprite(7)
        PREKLAD_NACITAJ_SPRITE_BUTTON_ZRUSIT = Insert_sprite(8)
        PREKLAD_NACITAJ_SPRITE_MSG_NIEJE_SPRITE = Insert_sprite(9)

        '---------------------------------------OPERACIA RIADKOVAT HRANU-------------------------------------

        NAZOV_FORMULARU = "[OPERACIA_RIADKOVAT_HRANU]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 36, so at least 37 elements.
        Dim OPERACIA_RIADKOVAT_HRANU() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_RIADKOVAT_HRANU = OPERACIA_RIADKOVAT_HRANU(1)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_TABCONTROL_HLAVNE = OPERACIA_RIADKOVAT_HRANU(2)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_TABCONTROL_VYSKY_HLBKY = OPERACIA_RIADKOVAT_HRANU(3)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_TABCONTROL_NABEH_VYBEH = OPERACIA_RIADKOVAT_HRANU(4)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_NAZOV_OPERACIE = OPERACIA_RIADKOVAT_HRANU(5)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PRIDAVOK_XY = OPERACIA_RIADKOVAT_HRANU(6)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PRIEMER_NASTROJA = OPERACIA_RIADKOVAT_HRANU(7)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_ZAOBLENIE_NASTROJA = OPERACIA_RIADKOVAT_HRANU(8)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_OTACKY = OPERACIA_RIADKOVAT_HRANU(9)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_POSUV = OPERACIA_RIADKOVAT_HRANU(10)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PRISUV = OPERACIA_RIADKOVAT_HRANU(11)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_START_Z = OPERACIA_RIADKOVAT_HRANU(12)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_CIELOVA_HLBKA = OPERACIA_RIADKOVAT_HRANU(13)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_HLBKA_ZABERU = OPERACIA_RIADKOVAT_HRANU(14)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_BEZPECNE_ZAREZANIE_Z = OPERACIA_RIADKOVAT_HRANU(15)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_MIESTO_STARTU = OPERACIA_RIADKOVAT_HRANU(16)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PREDLZIT_ZACIATOK = OPERACIA_RIADKOVAT_HRANU(17)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PREDLZIT_KONIEC = OPERACIA_RIADKOVAT_HRANU(18)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PREJAZD_CEZ_UZATVORENIE = OPERACIA_RIADKOVAT_HRANU(19)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_DLZKA_NABEHU = OPERACIA_RIADKOVAT_HRANU(20)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_PREJAZD = OPERACIA_RIADKOVAT_HRANU(21)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_STRATEGIA = OPERACIA_RIADKOVAT_HRANU(22)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_DLZKA_HRANY = OPERACIA_RIADKOVAT_HRANU(23)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_LABEL_UHOL_HRANY = OPERACIA_RIADKOVAT_HRANU(24)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_CHECKBOX_STRMA_STENA_NA_ZACIATKU = OPERACIA_RIADKOVAT_HRANU(25)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_CHECKBOX_ROVINNA_OBLAST_NA_DNE = OPERACIA_RIADKOVAT_HRANU(26)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_RADIOBUTTON_STRANA_A = OPERACIA_RIADKOVAT_HRANU(27)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_RADIOBUTTON_STRANA_B = OPERACIA_RIADKOVAT_HRANU(28)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_BUTTON_OK = OPERACIA_RIADKOVAT_HRANU(29)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_BUTTON_ZRUSIT = OPERACIA_RIADKOVAT_HRANU(30)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_MSG_NIEJE_PROFIL = OPERACIA_RIADKOVAT_HRANU(31)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_COMBOBOX_SUSLEDNE = OPERACIA_RIADKOVAT_HRANU(32)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_COMBOBOX_NESUSLEDNE = OPERACIA_RIADKOVAT_HRANU(33)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_COMBOBOX_OPTIMALNE = OPERACIA_RIADKOVAT_HRANU(34)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA = OPERACIA_RIADKOVAT_HRANU(35)
        PREKLAD_OPERACIA_RIADKOVAT_HRANU_TEXTBOX_NAZOV_OPERACIE = OPERACIA_RIADKOVAT_HRANU(36)

        '----------------------------------------------OPERACIA RIADKOVAT ZAOBLRENIE-------------------------------------

        NAZOV_FORMULARU = "[OPERACIA_RIADKOVAT_ZAOBLENIE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 36, so at least 37 elements.
        Dim OPERACIA_RIADKOVAT_ZAOBLENIE() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE = OPERACIA_RIADKOVAT_ZAOBLENIE(1)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_TABCONTROL_HLAVNE = OPERACIA_RIADKOVAT_ZAOBLENIE(2)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_TABCONTROL_VYSKY_HLBKY = OPERACIA_RIADKOVAT_ZAOBLENIE(3)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_TABCONTROL_NABEH_VYBEH = OPERACIA_RIADKOVAT_ZAOBLENIE(4)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_NAZOV_OPERACIE = OPERACIA_RIADKOVAT_ZAOBLENIE(5)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PRIDAVOK_XY = OPERACIA_RIADKOVAT_ZAOBLENIE(6)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PRIEMER_NASTROJA = OPERACIA_RIADKOVAT_ZAOBLENIE(7)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_ZAOBLENIE_NASTROJA = OPERACIA_RIADKOVAT_ZAOBLENIE(8)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_OTACKY = OPERACIA_RIADKOVAT_ZAOBLENIE(9)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_POSUV = OPERACIA_RIADKOVAT_ZAOBLENIE(10)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PRISUV = OPERACIA_RIADKOVAT_ZAOBLENIE(11)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_START_Z = OPERACIA_RIADKOVAT_ZAOBLENIE(12)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_CIELOVA_HLBKA = OPERACIA_RIADKOVAT_ZAOBLENIE(13)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_HLBKA_ZABERU = OPERACIA_RIADKOVAT_ZAOBLENIE(14)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_BEZPECNE_ZAREZANIE_Z = OPERACIA_RIADKOVAT_ZAOBLENIE(15)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_MIESTO_STARTU = OPERACIA_RIADKOVAT_ZAOBLENIE(16)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PREDLZIT_ZACIATOK = OPERACIA_RIADKOVAT_ZAOBLENIE(17)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PREDLZIT_KONIEC = OPERACIA_RIADKOVAT_ZAOBLENIE(18)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PREJAZD_CEZ_UZATVORENIE = OPERACIA_RIADKOVAT_ZAOBLENIE(19)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_DLZKA_NABEHU = OPERACIA_RIADKOVAT_ZAOBLENIE(20)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_PREJAZD = OPERACIA_RIADKOVAT_ZAOBLENIE(21)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_STRATEGIA = OPERACIA_RIADKOVAT_ZAOBLENIE(22)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_LABEL_DLZKA_HRANY = OPERACIA_RIADKOVAT_ZAOBLENIE(23)
        ' At index 24 this record holds a check box text, where [OPERACIA_RIADKOVAT_HRANU] holds
        ' the edge angle label. All other indices from 1 to 36 line up between the two records.
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_CHECKBOX_POZITIVNY_NEGATIVNY = OPERACIA_RIADKOVAT_ZAOBLENIE(24)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_CHECKBOX_STRMA_STENA_NA_ZACIATKU = OPERACIA_RIADKOVAT_ZAOBLENIE(25)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_CHECKBOX_ROVINNA_OBLAST_NA_DNE = OPERACIA_RIADKOVAT_ZAOBLENIE(26)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_RADIOBUTTON_STRANA_A = OPERACIA_RIADKOVAT_ZAOBLENIE(27)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_RADIOBUTTON_STRANA_B = OPERACIA_RIADKOVAT_ZAOBLENIE(28)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_BUTTON_OK = OPERACIA_RIADKOVAT_ZAOBLENIE(29)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_BUTTON_ZRUSIT = OPERACIA_RIADKOVAT_ZAOBLENIE(30)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_MSG_NIEJE_PROFIL = OPERACIA_RIADKOVAT_ZAOBLENIE(31)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_COMBOBOX_SUSLEDNE = OPERACIA_RIADKOVAT_ZAOBLENIE(32)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_COMBOBOX_NESUSLEDNE = OPERACIA_RIADKOVAT_ZAOBLENIE(33)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_COMBOBOX_OPTIMALNE = OPERACIA_RIADKOVAT_ZAOBLENIE(34)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA = OPERACIA_RIADKOVAT_ZAOBLENIE(35)
        PREKLAD_OPERACIA_RIADKOVAT_ZAOBLENIE_TEXTBOX_NAZOV_OPERACIE = OPERACIA_RIADKOVAT_ZAOBLENIE(36)

        '------------------------------------------------------NASTAVENIE JAZYKA--------------------------------------------

        NAZOV_FORMULARU = "[NASTAVENIE_JAZYKA]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 3, so at least 4 elements.
        Dim Nastavenia_jazyka() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_NASTAVENIE_JAZYKA = Nastavenia_jazyka(1)
        PREKLAD_NASTAVENIE_JAZYKA_BUTTON_ZRUSIT = Nastavenia_jazyka(2)
        PREKLAD_NASTAVENIE_JAZYKA_BUTTON_OK = Nastavenia_jazyka(3)


        '-------------------------------------------------------------LIST PROFILOV----------------------------------------------

        NAZOV_FORMULARU = "[LIST_PROFILOV]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 9, so at least 10 elements.
        Dim List_profilov() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_LIST_PROFILOV = List_profilov(1)
        PREKLAD_LIST_PROFILOV_LABEL_PROFIL = List_profilov(2)
        PREKLAD_LIST_PROFILOV_CHECKBOX_IBA_PROFILY_OBSAHUJUCE_RETAZEC = List_profilov(3)
        PREKLAD_LIST_PROFILOV_LABEL_POZOR_NA_MALE_A_VELKE_PISMENA = List_profilov(4)
        PREKLAD_LIST_PROFILOV_BUTTON_ZRUSIT = List_profilov(5)
        PREKLAD_LIST_PROFILOV_BUTTON_PRIDAT = List_profilov(6)
        PREKLAD_LIST_PROFILOV_MSG_UZ_PRIDANY = List_profilov(7)
        PREKLAD_LIST_PROFILOV_MSG_NIEJE_VYBRANY_ZIADEN_PROFIL = List_profilov(8)
        PREKLAD_LIST_PROFILOV_MSG_NIEJE_UZATVORENY_A_PRETO_NEVHODNY_PRE_OPERACIU = List_profilov(9)

        '--------------------------------------------------------REGISTRACIA-------------------------------------------------

        NAZOV_FORMULARU = "[REGISTRACIA]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 13, so at least 14 elements.
        Dim Registracia() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_REGISTRACIA = Registracia(1)
        PREKLAD_REGISTRACIA_LABEL_IDENTIFIKACNE_CISLO_HW = Registracia(2)
        PREKLAD_REGISTRACIA_LABEL_VAS_EMAIL = Registracia(3)
        PREKLAD_REGISTRACIA_LABEL_KLUC_OCHRANY_SOFTWARU = Registracia(4)
        PREKLAD_REGISTRACIA_BUTTON_ZRUSIT = Registracia(5)
        PREKLAD_REGISTRACIA_BUTTON_AKTIVOVAT = Registracia(6)
        PREKLAD_REGISTRACIA_MSG_NEPLATNY_FORMAT_EMAILU = Registracia(7)
        PREKLAD_REGISTRACIA_MSG_LICENCIA_JE_PLATNA = Registracia(8)
        PREKLAD_REGISTRACIA_STAV_REGISTRACIE = Registracia(9)
        PREKLAD_REGISTRACIA_MSG_NEPLATNY_LICENCNY_KLUC = Registracia(10)
        PREKLAD_REGISTRACIA_ANALYZA_LICENCIE = Registracia(11)
        PREKLAD_REGISTRACIA_LICENCOVANE = Registracia(12)
        PREKLAD_REGISTRACIA_NELICENCOVANE = Registracia(13)

        '-------------------------------------------------------DEFINE POINT MANUALY----------------------------------------


        NAZOV_FORMULARU = "[DEFINE_POINT_MANUALY]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 25, so at least 26 elements.
        Dim Define_point_manuals() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")


        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_FORM_TEXT = Define_point_manuals(1)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_LABEL_UHOL = Define_point_manuals(2)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_LABEL_DLZKA = Define_point_manuals(3)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_BUTTON_OK = Define_point_manuals(4)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_BUTTON_ZRUSIT = Define_point_manuals(5)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_BUTTON_DEFINOVAT_REFERENCNY_BOD = Define_point_manuals(6)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_XY = Define_point_manuals(7)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_X_ALFA = Define_point_manuals(8)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_Y_ALFA = Define_point_manuals(9)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_ABS_ALFA = Define_point_manuals(10)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_XY = Define_point_manuals(11)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_X_ALFA = Define_point_manuals(12)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_Y_ALFA = Define_point_manuals(13)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_ABS_ALFA = Define_point_manuals(14)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_XY = Define_point_manuals(15)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_X_ALFA = Define_point_manuals(16)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_Y_ALFA = Define_point_manuals(17)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_ABS_ALFA = Define_point_manuals(18)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NIEJE_ZIADEN_NULOVY_BOD = Define_point_manuals(19)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NEPLATNA_HODNOTA_X = Define_point_manuals(20)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_MSG_NEPLATNA_HODNOTA_Y = Define_point_manuals(21)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_GRAFIKA_TEXT_STLACENIM_KLAVES_XY_DEF_RUCNE = Define_point_manuals(22)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_GRAFIKA_TEXT_NAZOV_REF_BODU = Define_point_manuals(23)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_GRAFIKA_TEXT_NAZOV_NOVY_BOD = Define_point_manuals(24)
        PREKLAD_DEFINICIA_BODU_PARAMETRAMI_LABEL_NULOVY_BOD = Define_point_manuals(25)
        '------------------------------------------------------ZMENA MIERKY-----------------------------------------------

        NAZOV_FORMULARU = "[ZMENA_MIERKY]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 11, so at least 12 elements.
        Dim zmena_mierky() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_ZMENA_MIERKY_FORM_NAME = zmena_mierky(1)
        PREKLAD_ZMENA_MIERKY_LABEL_MIERKA = zmena_mierky(2)
        PREKLAD_ZMENA_MIERKY_BUTTON_DEFINUJ_REF_BOD = zmena_mierky(3)
        PREKLAD_ZMENA_MIERKY_LABEL_OBJEKTY = zmena_mierky(4)
        PREKLAD_ZMENA_MIERKY_BUTTON_ZRUSIT = zmena_mierky(5)
        PREKLAD_ZMENA_MIERKY_BUTTON_POTVRDIT = zmena_mierky(6)
        PREKLAD_ZMENA_MIERKY_LABEL_NAZOV_NOVEJ_GEOMETRIE = zmena_mierky(7)
        PREKLAD_ZMENA_MIERKY_TEXTBOX_DEFAULT_NAME = zmena_mierky(8)
        PREKLAD_ZMENA_MIERKY_CHECKBOX_ODSTRANIT_TVORIACE_PRVKY = zmena_mierky(9)
        PREKLAD_ZMENA_MIERKY_LABEL_PRIDAT_VSETKU_GEOMETRIU_S_NAZVOM = zmena_mierky(10)
        PREKLAD_ZMENA_MIERKY_BUTTON_PRIDAT = zmena_mierky(11)

        '-----------------------------------------------------SPRITE NA PROFIL--------------------------------------------

        NAZOV_FORMULARU = "[SPRITE_NA_PROFIL]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 30, so at least 31 elements.
        Dim sprite_na_profil() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_SPRITE_NA_PROFIL_FORM_NAME = sprite_na_profil(1)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_PROFIL = sprite_na_profil(2)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_SPRITE = sprite_na_profil(3)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_POZICIA_STARTU = sprite_na_profil(4)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_UHOL1 = sprite_na_profil(5)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_UHOL2 = sprite_na_profil(6)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_APLIKACIA_UHLA = sprite_na_profil(7)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_MIERKA1 = sprite_na_profil(8)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_MIERKA2 = sprite_na_profil(9)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_APLIKACIA_MIERKY = sprite_na_profil(10)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_UMIESTNENIE = sprite_na_profil(11)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_POCET = sprite_na_profil(12)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_ROZSTUP = sprite_na_profil(13)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_ROZSTUP_PERCENT_OD_PREDOSLEHO = sprite_na_profil(14)
        PREKLAD_SPRITE_NA_PROFIL_CHECKBOX_KAZDY_DRUHY_ZRKADLIT = sprite_na_profil(15)
        PREKLAD_SPRITE_NA_PROFIL_LABEL_NAZOV_GEOMETRIE = sprite_na_profil(16)
        PREKLAD_SPRITE_NA_PROFIL_TEXTBOX_NAZOV_GEOMETRIE = sprite_na_profil(17)
        PREKLAD_SPRITE_NA_PROFIL_BUTTON_ZRUSIT = sprite_na_profil(18)
        PREKLAD_SPRITE_NA_PROFIL_BUTTON_OK = sprite_na_profil(19)
        PREKLAD_SPRITE_NA_PROFIL_MSG = sprite_na_profil(20)
        ' The _ITEM_ suffix counts combo box entries from 0, while the record index counts from 1
        ' with an offset. ITEM_0 here is field 21, and each pair of numbers has to be read from
        ' its own line.
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_UMIESTNENIE_ITEM_0 = sprite_na_profil(21)
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_UMIESTNENIE_ITEM_1 = sprite_na_profil(22)
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_UHLA_ITEM_0 = sprite_na_profil(23)
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_UHLA_ITEM_1 = sprite_na_profil(24)
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_UHLA_ITEM_2 = sprite_na_profil(25)
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_MIERKY_ITEM_0 = sprite_na_profil(26)
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_MIERKY_ITEM_1 = sprite_na_profil(27)
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_MIERKY_ITEM_2 = sprite_na_profil(28)
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_POZICIA_STARTU_ITEM_0 = sprite_na_profil(29)
        PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_POZICIA_STARTU_ITEM_1 = sprite_na_profil(30)

        '----------------------------------------------ZAKAZANE ZNAKY V NAZVE---------------------------------------
        NAZOV_FORMULARU = "[ZAKAZANE_ZNAKY_V_NAZVE]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        Dim zakazane_znaky() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        ' This section reads a single text, so its record needs only 2 elements.
        PREKLAD_OSETRENIE_KLAVESOVEHO_VSTUPU_TEXTBOX = zakazane_znaky(1)


        '----------------------------------------------POSUNUTIE PRVKOV----------------------------------------------------

        NAZOV_FORMULARU = "[POSUNUTIE_PRVKOV]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 12, so at least 13 elements.
        Dim Posunutie_prvkov_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")

        PREKLAD_POSUNUTIE = Posunutie_prvkov_pole(1)
        PREKLAD_POSUNUTIE_LABEL_POCIATOK_POSUNUTIA = Posunutie_prvkov_pole(2)
        PREKLAD_POSUNUTIE_LABEL_CIEL_POSUNUTIA = Posunutie_prvkov_pole(3)
        PREKLAD_POSUNUTIE_LABEL_ROTACIA = Posunutie_prvkov_pole(4)
        PREKLAD_POSUNUTIE_LABEL_MIERKA = Posunutie_prvkov_pole(5)
        PREKLAD_POSUNUTIE_LABEL_OBJEKTY = Posunutie_prvkov_pole(6)
        PREKLAD_POSUNUTIE_LABEL_PRIDAT_VSETKU_GEOM_PODLA_NAZVU = Posunutie_prvkov_pole(7)
        PREKLAD_POSUNUTIE_LABEL_NAZOV_GEOMETRIE = Posunutie_prvkov_pole(8)
        PREKLAD_POSUNUTIE_CHECKBOX_ODSTRANIT_GEOM_S_NAZVOM = Posunutie_prvkov_pole(9)
        PREKLAD_POSUNUTIE_BUTTON_OK = Posunutie_prvkov_pole(10)
        PREKLAD_POSUNUTIE_BUTTON_ZRUSIT = Posunutie_prvkov_pole(11)
        PREKLAD_POSUNUTIE_BUTTON_PRIDAT = Posunutie_prvkov_pole(12)

        '-------------------------------------------------------KVADRATURA--------------------------------------------------


        NAZOV_FORMULARU = "[KVADRATURA]"
        cislo_riadku = HR(riadok, NAZOV_FORMULARU)
        ' Reads up to index 35, so at least 36 elements. This is the last section, so a short
        ' record here fails only after every other text has already been replaced.
        Dim Kvadratura_pole() As String = EXTRAHUJ_RETAZCE_ODDELENE_SEPARATOROM(riadok(cislo_riadku), "/")


        PREKLAD_KVADRATURA_FRM = Kvadratura_pole(1)
        PREKLAD_KVADRATURA_GROUPBOX_OBJEKTY = Kvadratura_pole(2)
        PREKLAD_KVADRATURA_LABEL_DEFINUJ = Kvadratura_pole(3)
        PREKLAD_KVADRATURA_COMBOBOX_OBJEKT_ITEM_0 = Kvadratura_pole(4)
        PREKLAD_KVADRATURA_COMBOBOX_OBJEKT_ITEM_1 = Kvadratura_pole(5)
        PREKLAD_KVADRATURA_LABEL_NAZOV = Kvadratura_pole(6)
        PREKLAD_KVADRATURA_TEXT_BOX_NAZOV = Kvadratura_pole(7)
        PREKLAD_KVADRATURA_LABEL_SIRKA = Kvadratura_pole(8)
        PREKLAD_KVADRATURA_LABEL_VYSKA = Kvadratura_pole(9)
        PREKLAD_KVADRATURA_LABEL_MNOZSTVO = Kvadratura_pole(10)
        PREKLAD_KVADRATURA_LABEL_FARBA = Kvadratura_pole(11)
        PREKLAD_KVADRATURA_BUTTON = Kvadratura_pole(12)
        PREKLAD_KVADRATURA_BUTTON_NAHODNA_FARBA = Kvadratura_pole(13)
        PREKLAD_KVADRATURA_LABEL_MAX_L_VERTIKALNY_REZ = Kvadratura_pole(14)
        PREKLAD_KVADRATURA_LABEL_MAX_L_HORIZONTALNY_REZ = Kvadratura_pole(15)
        PREKLAD_KVADRATURA_LABEL_ALGORITMUS = Kvadratura_pole(16)
        PREKLAD_KVADRATURA_LABEL_PREVEDENIE = Kvadratura_pole(17)
        PREKLAD_KVADRATURA_LABEL_POLOTOVARY = Kvadratura_pole(18)
        PREKLAD_KVADRATURA_LABEL_DIELY = Kvadratura_pole(19)
        PREKLAD_KVADRATURA_COMBOBOX_ALGORITMUS_ITEM0 = Kvadratura_pole(20)
        PREKLAD_KVADRATURA_COMBOBOX_ALGORITMUS_ITEM1 = Kvadratura_pole(21)
        PREKLAD_KVADRATURA_COMBOBOX_ALGORITMUS_ITEM2 = Kvadratura_pole(22)
        PREKLAD_KVADRATURA_COMBOBOX_ALGORITMUS_ITEM3 = Kvadratura_pole(23)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM00 = Kvadratura_pole(24)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM01 = Kvadratura_pole(25)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM02 = Kvadratura_pole(26)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM03 = Kvadratura_pole(27)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM04 = Kvadratura_pole(28)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM05 = Kvadratura_pole(29)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM06 = Kvadratura_pole(30)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM07 = Kvadratura_pole(31)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM08 = Kvadratura_pole(32)
        PREKLAD_KVADRATURA_COMBOBOX_OPERATORY_ITEM09 = Kvadratura_pole(33)
        PREKLAD_KVADRATURA_BUTTON_OK = Kvadratura_pole(34)
        PREKLAD_KVADRATURA_BUTTON_ZRUSIT = Kvadratura_pole(35)

    End Sub

End Class
