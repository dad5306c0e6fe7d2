' Switches the main form into drawing or dialog modes, run from toolbar actions. Most methods set
' shared mode flags on the class and swap a toolbar panel's image to its active icon. The dialog
' methods also fill the dialog's controls from PREKLAD_ strings and from folders under SILEXDATA
' beside the executable, place it 250 pixels below the main form's top edge, and show it
' modelessly. The flags stay set after the method returns, so whatever reacts to later clicks or
' dialog buttons sees the new mode. Where KRESLIC is called, it comes last, after all state has
' been reset.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the attach-sprite-to-profile dialog with an empty object list, no chosen profile, the
    ''' profile names from UNIVERZALNY_PROFIL and the file names found in the SPRITES folder.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE_NA_PROFIL()

        Panel_sprite_to_profile.BackgroundImage = ADD_SPRITE_ON_PROFILE_ON
        FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL = True
        FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_FORMULAR_ZOBRAZENY = True
        ' ReDim Preserve to upper bound -1 leaves a zero-length array, which clears any objects
        ' kept from an earlier use of the dialog.
        ReDim Preserve FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_OBJEKTY(-1)
        FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL = ""
        FORMULAR_PRIPOJIT_SPRITE_NA_PROFIL_PROFIL_DEFINOVANY = False

        ' The combo box is cleared before it is filled, so reopening the dialog does not list the
        ' same profiles twice. Item order matches UNIVERZALNY_PROFIL indexes.
        Form_sprite_on_profile.ComboBox_profily.Items.Clear()
        For a = 0 To UNIVERZALNY_PROFIL.Length - 1
            Form_sprite_on_profile.ComboBox_profily.Items.Add(UNIVERZALNY_PROFIL(a).NAZOV)
        Next

        Form_sprite_on_profile.ListBox1.Items.Clear()
        Dim App_Path As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "SPRITES"
        Dim files() As String
        ' Directory.GetFiles throws if SILEXDATA\SPRITES is missing. Only bare file names go into
        ' the list, so code reading the selection must add the folder path back.
        files = Directory.GetFiles(App_Path)
        For b = 0 To files.Length - 1
            Form_sprite_on_profile.ListBox1.Items.Add(System.IO.Path.GetFileName(files(b)))
        Next

        Form_sprite_on_profile.Text = PREKLAD_SPRITE_NA_PROFIL_FORM_NAME
        Form_sprite_on_profile.Label_profil.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_PROFIL
        Form_sprite_on_profile.Label_sprite_list.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_SPRITE
        Form_sprite_on_profile.Label_pozicia_startu.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_POZICIA_STARTU
        Form_sprite_on_profile.Label_uhol1.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_UHOL1
        Form_sprite_on_profile.Label_uhol2.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_UHOL2
        Form_sprite_on_profile.Label_aplikacia_uhla.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_APLIKACIA_UHLA
        Form_sprite_on_profile.Label_mierka1.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_MIERKA1
        Form_sprite_on_profile.Label_mierka2.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_MIERKA2
        Form_sprite_on_profile.Label_aplikacia_mierky.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_APLIKACIA_MIERKY
        Form_sprite_on_profile.Label_umiestnenie.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_UMIESTNENIE
        Form_sprite_on_profile.Label_pocet.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_POCET
        Form_sprite_on_profile.Label_rozstup.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_ROZSTUP
        Form_sprite_on_profile.Label_dalsi_rozstup_v_percentach.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_ROZSTUP_PERCENT_OD_PREDOSLEHO
        Form_sprite_on_profile.CheckBox_kazdy_druhy_zrkadlit.Text = PREKLAD_SPRITE_NA_PROFIL_CHECKBOX_KAZDY_DRUHY_ZRKADLIT
        Form_sprite_on_profile.Label_nazov_geometrie.Text = PREKLAD_SPRITE_NA_PROFIL_LABEL_NAZOV_GEOMETRIE
        ' The geometry name box starts with a translated default text, not an empty one.
        Form_sprite_on_profile.TextBox_nazov_geometrie.Text = PREKLAD_SPRITE_NA_PROFIL_TEXTBOX_NAZOV_GEOMETRIE

        Form_sprite_on_profile.Button_zrusit.Text = PREKLAD_SPRITE_NA_PROFIL_BUTTON_ZRUSIT
        Form_sprite_on_profile.Button_ok.Text = PREKLAD_SPRITE_NA_PROFIL_BUTTON_OK

        ' These assignments replace existing items by index, so each combo box must already hold
        ' at least that many items (two or three). Otherwise the index is out of range.
        Form_sprite_on_profile.ComboBox_umiestnenie.Items(0) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_UMIESTNENIE_ITEM_0
        Form_sprite_on_profile.ComboBox_umiestnenie.Items(1) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_UMIESTNENIE_ITEM_1

        Form_sprite_on_profile.ComboBox_aplikacia_uhla.Items(0) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_UHLA_ITEM_0
        Form_sprite_on_profile.ComboBox_aplikacia_uhla.Items(1) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_UHLA_ITEM_1
        Form_sprite_on_profile.ComboBox_aplikacia_uhla.Items(2) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_UHLA_ITEM_2

        Form_sprite_on_profile.ComboBox_aplikacia_mierky.Items(0) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_MIERKY_ITEM_0
        Form_sprite_on_profile.ComboBox_aplikacia_mierky.Items(1) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_MIERKY_ITEM_1
        Form_sprite_on_profile.ComboBox_aplikacia_mierky.Items(2) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_APLIKACIA_MIERKY_ITEM_2

        Form_sprite_on_profile.ComboBox_pozicia_startu.Items(0) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_POZICIA_STARTU_ITEM_0
        Form_sprite_on_profile.ComboBox_pozicia_startu.Items(1) = PREKLAD_SPRITE_NA_PROFIL_COMBOBOX_POZICIA_STARTU_ITEM_1

        ' Defaults are chosen only after the item texts are translated, so each box shows a
        ' translated entry. For example, placement starts on item 1 and start position on item 0.
        Form_sprite_on_profile.ComboBox_umiestnenie.SelectedIndex = 1
        Form_sprite_on_profile.ComboBox_pozicia_startu.SelectedIndex = 0
        Form_sprite_on_profile.ComboBox_aplikacia_uhla.SelectedIndex = 1
        Form_sprite_on_profile.ComboBox_aplikacia_mierky.SelectedIndex = 1
        Form_sprite_on_profile.CheckBox_kazdy_druhy_zrkadlit.Checked = True

        ' The dialog opens at the main form's X and 250 pixels lower, so it stays near the drawing
        ' window whatever size the dialog has.
        Dim Pozicia As New System.Drawing.Point
        Pozicia.X = Me.Location.X
        Pozicia.Y = Me.Location.Y + 250
        Form_sprite_on_profile.Location = Pozicia

        Form_sprite_on_profile.Show()

        ' Called only after the flags and dialog are ready, so the redraw sees the new mode.
        KRESLIC()

    End Sub

    ''' <summary>
    ''' Lists the language files, works out a two-letter code from each name, preselects the current
    ''' language and opens the language dialog.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_ZMENA_JAZYKA()

        Panel_insert_sprite.BackgroundImage = ADD_SPRITE_ON

        FORMULAR_VYBER_JAZYKA = True
        FORMULAR_VYBER_JAZYKA_ZOBRAZENY = True

        Form_LANG.ListBox1.Items.Clear()

        Dim App_Path As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "LANG"
        Dim files() As String
        files = System.IO.Directory.GetFiles(App_Path)
        ' SKRATKY_JAZYKOV is emptied and then grown one slot per file, so its index i always
        ' matches list box item i.
        ReDim Preserve Form_LANG.SKRATKY_JAZYKOV(-1)
        For a = 0 To files.Length - 1
            Dim b2 As String
            Dim c2 As String

            Form_LANG.ListBox1.Items.Add(System.IO.Path.GetFileName(files(a)))

            ReDim Preserve Form_LANG.SKRATKY_JAZYKOV(Form_LANG.SKRATKY_JAZYKOV.Length - 1 + 1)
            b2 = System.IO.Path.GetFileName(files(a))
            Dim d2 As Integer = 0
            ' Finds the first underscore in the file name. If there is none, d2 stays 0 and the
            ' code is read from index 1.
            For c = 0 To b2.Length - 1
                If b2(c) = "_" Then
                    d2 = c
                    Exit For
                End If
            Next
            ' Takes the two characters after the underscore. For example, "lang_en.txt" has its
            ' underscore at index 4, so Substring(5, 2) gives "en". Fewer than two characters
            ' after that point makes Substring throw.
            c2 = b2.Substring(d2 + 1, 2)
            Form_LANG.SKRATKY_JAZYKOV(Form_LANG.SKRATKY_JAZYKOV.Length - 1) = c2

        Next

        ' kk stays -1 when no code matches NASTAVENIA_LANG(0).RETAZEC. Setting SelectedIndex to -1
        ' leaves the list with nothing selected instead of failing.
        Dim kk As Integer = -1
        For d = 0 To Form_LANG.SKRATKY_JAZYKOV.Length - 1
            If NASTAVENIA_LANG(0).RETAZEC = Form_LANG.SKRATKY_JAZYKOV(d) Then
                kk = d
                Exit For
            End If
        Next

        Form_LANG.ListBox1.SelectedIndex = kk

        Form_LANG.Text = PREKLAD_NASTAVENIE_JAZYKA
        Form_LANG.Button_OK.Text = PREKLAD_NASTAVENIE_JAZYKA_BUTTON_OK
        Form_LANG.Button_zrusit.Text = PREKLAD_NASTAVENIE_JAZYKA_BUTTON_ZRUSIT

        ' Placed 200 pixels further right than the other dialogs opened from this form.
        Dim Pozicia As New System.Drawing.Point
        Pozicia.X = Me.Location.X + 200
        Pozicia.Y = Me.Location.Y + 250
        Form_LANG.Location = Pozicia

        Form_LANG.Show()

    End Sub

    ''' <summary>
    ''' Sets the flag and opens the line-type dialog, which translates its own captions through
    ''' PREKLAD_TYP_CIARY before it is shown.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_TYP_CIARY()

        REFERENCNA_CIARA_FORMULAR_ZOBRAZENY = True

        Dim Pozicia As New System.Drawing.Point
        Pozicia.X = Me.Location.X
        Pozicia.Y = Me.Location.Y + 250
        Form_TYP_CIARY.Location = Pozicia

        Form_TYP_CIARY.PREKLAD_TYP_CIARY()
        Form_TYP_CIARY.Show()

        KRESLIC()

    End Sub

    ''' <summary>
    ''' Only turns on dimensioning mode and highlights its icon. Unlike the drawing modes, it does
    ''' not call KRESLIC.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_KOTOVANIE()

        Panel_KOTA.BackgroundImage = IKONA_CURSOR_KOTA_ON
        KOTOVANIE = True

    End Sub

    ''' <summary>
    ''' Fills the registration dialog in one of two layouts, depending on AKTIVOVANY_NEAKTIVOVANY.
    ''' Both set the machine fingerprint and the panel icons, and both apply the shared translated
    ''' captions.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_REGISTRACIA()

        ' Not activated: email and key stay editable, OK is enabled, and the dialog flags are set.
        If AKTIVOVANY_NEAKTIVOVANY = False Then

            FORMULAR_REGISTRACIA = True
            FORMULAR_REGISTRACIA_FORMULAR_ZOBRATENY = True

            Dim Pozicia As New System.Drawing.Point

            Form_REGISTER.TextBox_Computer_id.Enabled = True
            Form_REGISTER.TextBox_Computer_id.ReadOnly = True
            Form_REGISTER.TextBox_Computer_id.Multiline = False
            Form_REGISTER.TextBox_Computer_id.TabStop = False

            Form_REGISTER.TextBox_email.Enabled = True
            Form_REGISTER.TextBox_email.ReadOnly = False
            Form_REGISTER.TextBox_email.Multiline = False
            Form_REGISTER.TextBox_email.TabStop = False

            Form_REGISTER.TextBox_key.Enabled = True
            Form_REGISTER.TextBox_key.ReadOnly = False
            Form_REGISTER.TextBox_key.Multiline = False
            Form_REGISTER.TextBox_key.TabStop = False

            ' The computer ID field is read-only but enabled, so the fingerprint can still be
            ' selected and copied.
            Form_REGISTER.TextBox_Computer_id.Text = HARDWARE_KEY.GetMachineFingerprint

            Form_REGISTER.Panel1.BackgroundImage = COMPUTER_ID
            Form_REGISTER.Panel2.BackgroundImage = EMAIL
            Form_REGISTER.Panel3.BackgroundImage = KEY

            Form_REGISTER.Button_ok.Enabled = True

        End If


        ' Activated: all three fields are read-only and show the stored values, and OK is disabled
        ' so activation cannot be repeated. The dialog flags are not set on this path.
        If AKTIVOVANY_NEAKTIVOVANY = True Then

            Form_REGISTER.TextBox_Computer_id.Enabled = True
            Form_REGISTER.TextBox_Computer_id.ReadOnly = True
            Form_REGISTER.TextBox_Computer_id.Multiline = False
            Form_REGISTER.TextBox_Computer_id.TabStop = False

            Form_REGISTER.TextBox_email.Enabled = True
            Form_REGISTER.TextBox_email.ReadOnly = True
            Form_REGISTER.TextBox_email.Multiline = False
            Form_REGISTER.TextBox_email.TabStop = False

            ' File.ReadAllText throws if REG\email_code is absent, so this path assumes the file
            ' exists once activated.
            Dim App_Path As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "REG" & Path.DirectorySeparatorChar & "email_code"
            Dim content As String = File.ReadAllText(App_Path)
            Form_REGISTER.TextBox_email.Text = content

            Form_REGISTER.TextBox_key.Enabled = True
            Form_REGISTER.TextBox_key.ReadOnly = True
            Form_REGISTER.TextBox_key.Multiline = False
            Form_REGISTER.TextBox_key.TabStop = False

            ' The stored key comes from REG\serial_key_code in the same folder and has the same
            ' requirement.
            Dim App_Path_serialkey As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "REG" & Path.DirectorySeparatorChar & "serial_key_code"
            Dim serial_kay As String = File.ReadAllText(App_Path_serialkey)
            Form_REGISTER.TextBox_key.Text = serial_kay

            Form_REGISTER.TextBox_Computer_id.Text = HARDWARE_KEY.GetMachineFingerprint

            Form_REGISTER.Panel1.BackgroundImage = COMPUTER_ID
            Form_REGISTER.Panel2.BackgroundImage = EMAIL
            Form_REGISTER.Panel3.BackgroundImage = KEY

            Form_REGISTER.Button_ok.Enabled = False

        End If

        ' Captions are applied after either branch, so both layouts show the same translated
        ' texts.
        Form_REGISTER.Text = PREKLAD_REGISTRACIA
        Form_REGISTER.Label_PC_id.Text = PREKLAD_REGISTRACIA_LABEL_IDENTIFIKACNE_CISLO_HW
        Form_REGISTER.Label_email.Text = PREKLAD_REGISTRACIA_LABEL_VAS_EMAIL
        Form_REGISTER.Label_key.Text = PREKLAD_REGISTRACIA_LABEL_KLUC_OCHRANY_SOFTWARU
        Form_REGISTER.Button_ok.Text = PREKLAD_REGISTRACIA_BUTTON_AKTIVOVAT
        Form_REGISTER.Button_zrus.Text = PREKLAD_REGISTRACIA_BUTTON_ZRUSIT

        Form_REGISTER.Show()

    End Sub

    ''' <summary>
    ''' Starts polyline drawing: sets the mode, highlights the icon and empties the collected point
    ''' array before redrawing.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_KRESLENIE_USECKY()

        KRESLENIE_USECKY_NX = True

        Panel_kreslenie_useka.BackgroundImage = IKONA_DRAW_LINE_XN_OZNAC

        ' Clearing the points here stops a new line from joining the vertices of the last one
        ' drawn.
        ReDim Preserve KRESLENIE_USECKY_NX_POLE(-1)

        KRESLIC()

    End Sub


    ''' <summary>
    ''' Starts circle drawing and resets every phase, click and radius flag, so a circle left
    ''' half-drawn before cannot carry into the new one.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_KRESLENIE_KRUZNICE()

        KRESLENIE_KRUZNICE = True

        Panel_kreslenie_kruznice.BackgroundImage = IKONA_DRAW_CIRCLE_OZNAC

        FAZA_KRESLENIA_KRUZNICE(0) = False
        FAZA_KRESLENIA_KRUZNICE(1) = False

        KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK1 = False
        KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK2 = False
        KRESLENIE_KRUZNICE_DEFINOVANY_RADIUS = False
        ' The click counter restarts at zero. Together with the two click flags it tracks how far
        ' the circle input has got.
        KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 0
        KRESLENIE_KRUZNICE_KRESLENIE_OK = False 'TRUE AK JE NARTANUTA UZ CELA KRUZNICA

        KRESLIC()

    End Sub


    ''' <summary>
    ''' Starts the three-point arc dialog, clearing the mode string, the three points and their
    ''' defined flags, and the computed result.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_OBLUK_TROMA_BODMI()

        Panel_C_troma_bodmi.BackgroundImage = DRAW_CIRCLE_THRE_POINTS_ON

        FORMULAR_C_TROMA_BODMI_NA_OBLUKU = True
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_FORMULAR_ZOBRAZENY = True
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_DEFINUJ_BOD = ""
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD_DEFINOVANY = False
        ' Each point gets a fresh B instance together with a False flag, so values from an earlier
        ' arc are neither reused nor shown.
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_START_BOD = New B
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD_DEFINOVANY = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_STRED_BOD = New B
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD_DEFINOVANY = False
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_END_BOD = New B
        ' A new VYSTUP_OBLUK_TROMA_BODMI drops the radius and angles computed for the previous
        ' arc.
        FORMULAR_C_TROMA_BODMI_NA_OBLUKU_VYSLEDOK = New VYSTUP_OBLUK_TROMA_BODMI

        Form_kruznica_troma_bodmi_na_obluku.Text = PREKLAD_OBLUK_TROMA_BODMI
        Form_kruznica_troma_bodmi_na_obluku.Button_B_A.Text = PREKLAD_OBLUK_TROMA_BODMI_BUTTON_DEFINUJ_START_BOD
        Form_kruznica_troma_bodmi_na_obluku.Button_B_B.Text = PREKLAD_OBLUK_TROMA_BODMI_BUTTON_DEFINUJ_BOD_NA_OBLUKU
        Form_kruznica_troma_bodmi_na_obluku.Button_B_C.Text = PREKLAD_OBLUK_TROMA_BODMI_BUTTON_DEFINUJ_KONCOVY_BOD
        Form_kruznica_troma_bodmi_na_obluku.Label_smer.Text = PREKLAD_OBLUK_TROMA_BODMI_LABEL_ORIENTACIA
        Form_kruznica_troma_bodmi_na_obluku.Label_vacsi_ako_180.Text = PREKLAD_OBLUK_TROMA_BODMI_LABEL_VACSI_AKO_180_ST
        Form_kruznica_troma_bodmi_na_obluku.Label_start_angle.Text = PREKLAD_OBLUK_TROMA_BODMI_LABEL_START_ANGLE
        Form_kruznica_troma_bodmi_na_obluku.Label_rozstup_uhol.Text = PREKLAD_OBLUK_TROMA_BODMI_LABEL_ARC_ANGLE
        Form_kruznica_troma_bodmi_na_obluku.Label_radius.Text = PREKLAD_OBLUK_TROMA_BODMI_LABEL_RADIUS
        Form_kruznica_troma_bodmi_na_obluku.Label_coordinates.Text = PREKLAD_OBLUK_TROMA_BODMI_LABEL_SURADNICE
        Form_kruznica_troma_bodmi_na_obluku.Button_zrus.Text = PREKLAD_OBLUK_TROMA_BODMI_BUTTON_ZRUSIT
        Form_kruznica_troma_bodmi_na_obluku.Button_ok.Text = PREKLAD_OBLUK_TROMA_BODMI_BUTTON_OK

        ' Placed at the same spot as the sprite and line-type dialogs, 250 pixels below the main
        ' form's top edge.
        Dim Pozicia As New System.Drawing.Point
        Pozicia.X = Me.Location.X
        Pozicia.Y = Me.Location.Y + 250
        Form_kruznica_troma_bodmi_na_obluku.Location = Pozicia

        Form_kruznica_troma_bodmi_na_obluku.Show()

        KRESLIC()

    End Sub

End Class
