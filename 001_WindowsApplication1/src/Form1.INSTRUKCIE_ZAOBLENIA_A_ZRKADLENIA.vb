' Switches the editor's drawing instructions on and off: arc by start point and center,
' line–circle fillet, circle–circle fillet, point drawing, mirroring and perpendicular to a line,
' plus closing the registration dialog. An arming routine (ZAVED_) raises the instruction's
' module-level flag, swaps its toolbar icon to the active image and resets that instruction's
' shared state. The arc, fillet and perpendicular routines also fill their dialog's captions from
' the PREKLAD_ translation strings and show it below the main form. The matching ZRUS_ routine
' lowers the flag, restores the icon and clears the state. Most arming routines end with KRESLIC,
' so the redraw sees the new flags and emptied arrays.
Imports System.Math
Imports System.Windows.Forms.Application
Imports System.Windows.Forms.Screen
Imports System.Drawing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Arms the arc-by-start-point-and-center instruction. Both "defined" flags start False and the
    ''' start point, center and result are set to Nothing, so nothing from an earlier use of the
    ''' dialog carries over.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_OBLUK_START_BODOM_A_STREDOM()
        Panel_C_dvoma_bodmi.BackgroundImage = DRAW_CIRCLE_TWO_POINTS_ON
        FORMULAR_C_START_BODOM_A_STREDOM = True
        FORMULAR_C_START_BODOM_A_STREDOM_FORMULAR_ZOBRAZENY = True
        FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY = False
        FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY = False
        FORMULAR_C_START_BODOM_A_STREDOM_START_BOD = Nothing
        FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD = Nothing
        FORMULAR_C_START_BODOM_A_STREDOM_VYSLEDOK = Nothing


        'vypisem text do formulara
        Form_obluk_start_bodom_a_stredom.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM
        ' Every caption is reassigned each time the dialog opens, so it always shows the current
        ' PREKLAD_ strings.
        Form_obluk_start_bodom_a_stredom.Button_urcit_parametre.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_BUTTON_DEFINUJ_PARAMETRE
        Form_obluk_start_bodom_a_stredom.Label_startovaci_bod.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_LABEL_START_POINT
        Form_obluk_start_bodom_a_stredom.Label_stred_kruznice.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_LABEL_CENTER_POINT
        Form_obluk_start_bodom_a_stredom.GroupBox_smer.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_GROUPBOX_ORIENTACIA
        Form_obluk_start_bodom_a_stredom.GroupBox_typ.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_GROUPBOX_DEFINICIA
        Form_obluk_start_bodom_a_stredom.RadioButton_v_smere_hod_ruc.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_SMER_HOD_RUC
        Form_obluk_start_bodom_a_stredom.RadioButton_protismere_hod_ruc.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_PROTISMER_HOD_RUC
        Form_obluk_start_bodom_a_stredom.RadioButton_dlzkou.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_DLZKOV
        Form_obluk_start_bodom_a_stredom.RadioButton_uhlom.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_UHLOM
        Form_obluk_start_bodom_a_stredom.Button_zrusit.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_BUTTON_ZRUSIT
        Form_obluk_start_bodom_a_stredom.Button_ok.Text = PREKLAD_OBLUK_STREDOM_A_START_BODOM_BUTTON_OK


        ' Point is a structure, so New Point starts at (0,0) before both fields are set. The
        ' dialog gets the main form's left edge and sits 250 pixels below its top: a form at (100,
        ' 80) puts the dialog at (100, 330).
        Dim pozicia_dial As New Point
        pozicia_dial.X = Me.Location.X
        pozicia_dial.Y = Me.Location.Y + 250
        Form_obluk_start_bodom_a_stredom.Location = pozicia_dial


        ' Show is modeless, so the main form still takes mouse input while the dialog is open.
        ' KRESLIC runs after Show, once all flags are set.
        Form_obluk_start_bodom_a_stredom.Show()
        KRESLIC()

    End Sub


    ''' <summary>
    ''' Arms the line–circle fillet. It empties the point markers, resets the fillet state to phase
    ''' 0 and opens its dialog.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH()

        ZAOBLENIE_HRANY_P_K = True
        ' ReDim Preserve with upper bound -1 leaves a zero-length array, discarding any point
        ' markers left by the previous instruction.
        ReDim Preserve ZNACKA_BODU(-1)

        Panel_ZAOBLIT_PRIAMKA_KRUH.BackgroundImage = IKONA_ZAOBLIT_PRIAMKU_A_KRUZNICU_ON
        ' The toolbar panel gets the ON image while the dialog's own panel gets the OFF image.
        Form_zaobli_piamka_kruh.Panel1.BackgroundImage = IKONA_ZAOBLIT_PRIAMKU_A_KRUZNICU_OFF

        ' Phase 0 marks an armed instruction with no input yet. The cancel routine sets -1
        ' instead, so the two values separate armed from cancelled.
        ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 0
        ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.P1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.C1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.C_VYSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.VELKOST = 0

        'vypisem text do formulara
        Form_zaobli_piamka_kruh.Text = PREKLAD_ZAOBLNIE_PK
        Form_zaobli_piamka_kruh.Label_polomer.Text = PREKLAD_ZAOBLNIE_PK_RADIUS
        Form_zaobli_piamka_kruh.RadioButton_iba_kruznicu.Text = PREKLAD_ZAOBLNIE_PK_VLOZIT_IBA_OBLUK
        Form_zaobli_piamka_kruh.RadioButton_upravit_zaobleny_prvok.Text = PREKLAD_ZAOBLNIE_PK_UPRAVIT_ZAOBLENY_PRVOK
        Form_zaobli_piamka_kruh.Button_ok.Text = PREKLAD_ZAOBLNIE_PK_TLAC_OK
        Form_zaobli_piamka_kruh.Button_zrus.Text = PREKLAD_ZAOBLNIE_PK_TLAC_CANCEL


        Dim pozicia_dial As New Point
        pozicia_dial.X = Me.Location.X
        pozicia_dial.Y = Me.Location.Y + 250
        Form_zaobli_piamka_kruh.Location = pozicia_dial

        Form_zaobli_piamka_kruh.Show()

        ' The visibility flag is raised only after Show, together with the dialog actually
        ' appearing.
        FORM_ZAOBLI_PRIAMKA_KRUH_ZOBRAZENY = True

        KRESLIC()

    End Sub
    ''' <summary>
    ''' Cancels the line–circle fillet and returns its state to the inactive values.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH()


        ' Close is called only when an instance of this dialog is among the open forms. The empty
        ' Else means nothing happens when it is already closed.
        If Application.OpenForms.OfType(Of Form_zaobli_piamka_kruh).Any Then
            Form_zaobli_piamka_kruh.Close()
        Else

        End If


        ZAOBLENIE_HRANY_P_K = False

        ' REALNE is cleared here but not when arming. C_VYSTUP is left as is here and only reset
        ' when the instruction is armed again.
        ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = -1
        ZAOBLENIE_HRANY_P_K_UDALOST.P1_VSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.P1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.C1_VSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.C1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_P_K_UDALOST.REALNE = False
        ZAOBLENIE_HRANY_P_K_UDALOST.VELKOST = 0

        FORM_ZAOBLI_PRIAMKA_KRUH_ZOBRAZENY = False

        Panel_ZAOBLIT_PRIAMKA_KRUH.BackgroundImage = IKONA_ZAOBLIT_PRIAMKU_A_KRUZNICU_OFF

        ' The chosen-variant flag is reset only in this cancel routine; arming leaves it
        ' untouched.
        ZAOBLENIE_HRANY_P_K_UZ_DEFINOVANY_VARIANT = False

    End Sub
    ''' <summary>
    ''' Closes the registration dialog if it is open and lowers both of its flags. There is no
    ''' redraw.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_REGISTRACIA()

        If Application.OpenForms.OfType(Of Form_REGISTER).Any Then
            Form_REGISTER.Close()
        Else

        End If

        FORMULAR_REGISTRACIA = False
        FORMULAR_REGISTRACIA_FORMULAR_ZOBRATENY = False

    End Sub
    ''' <summary>
    ''' Point drawing has no dialog and no event state: only the flag and the toolbar icon change
    ''' before the redraw.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_KRESLENIE_BODU()

        KRESLENIE_BODU = True


        Panel_insert_point.BackgroundImage = IKONA_DRAW_POINT_NX

        KRESLIC()

    End Sub
    ''' <summary>
    ''' Lowers the point-drawing flag and restores the icon without calling KRESLIC.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_KRESLENIE_BODU()

        KRESLENIE_BODU = False
        Panel_insert_point.BackgroundImage = IKONA_DRAW_POINT

    End Sub

    ''' <summary>
    ''' Arms the circle–circle fillet the same way as the line–circle one, with a second circle (C2)
    ''' in place of the line (P1).
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_ZAOBLI_KRUH_KRUH()

        ZAOBLENIE_HRANY_K_K = True
        ' Old point markers are discarded here too, so none are still shown when the new fillet
        ' starts.
        ReDim Preserve ZNACKA_BODU(-1)

        Panel_zaobli_kruh_kruh.BackgroundImage = IKONA_ZAOBLIT_KRUZNICU_A_KRUZNICU_ON
        Form_zaobli_kruh_kruh.Panel1.BackgroundImage = IKONA_ZAOBLIT_KRUZNICU_A_KRUZNICU_OFF

        ZAOBLENIE_HRANY_K_K_UDALOST.FAZA = 0
        ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C2_VYSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C_VYSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.VELKOST = 0

        'vypisem text do formulara
        Form_zaobli_kruh_kruh.Text = PREKLAD_ZAOBLNIE_KK
        Form_zaobli_kruh_kruh.Label_polomer.Text = PREKLAD_ZAOBLNIE_KK_RADIUS
        Form_zaobli_kruh_kruh.RadioButton_iba_dotycnicu.Text = PREKLAD_ZAOBLNIE_KK_VLOZIT_IBA_OBLUK
        Form_zaobli_kruh_kruh.RadioButton_upravit_zaobleny_prvok.Text = PREKLAD_ZAOBLNIE_KK_UPRAVIT_ZAOBLENY_PRVOK
        Form_zaobli_kruh_kruh.Button_ok.Text = PREKLAD_ZAOBLNIE_KK_TLAC_OK
        Form_zaobli_kruh_kruh.Button_zrus.Text = PREKLAD_ZAOBLNIE_KK_TLAC_CANCEL

        Dim pozicia_dial As New Point
        pozicia_dial.X = Me.Location.X
        pozicia_dial.Y = Me.Location.Y + 250
        Form_zaobli_kruh_kruh.Location = pozicia_dial

        Form_zaobli_kruh_kruh.Show()

        FORM_ZAOBLI_KRUH_KRUH_ZOBRAZENY = True

        KRESLIC()

    End Sub
    ''' <summary>
    ''' Cancels the circle–circle fillet. As in the line–circle cancel, C_VYSTUP is not cleared
    ''' here, while REALNE and the chosen-variant flag are.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_ZAOBLI_KRUH_KRUH()

        If Application.OpenForms.OfType(Of Form_zaobli_kruh_kruh).Any Then
            Form_zaobli_kruh_kruh.Close()
        Else

        End If

        ZAOBLENIE_HRANY_K_K = False

        ZAOBLENIE_HRANY_K_K_UDALOST.FAZA = -1


        ZAOBLENIE_HRANY_K_K_UDALOST.C1_VSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C2_VSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.C2_VYSTUP = Nothing
        ZAOBLENIE_HRANY_K_K_UDALOST.REALNE = False
        ZAOBLENIE_HRANY_K_K_UDALOST.VELKOST = 0


        FORM_ZAOBLI_KRUH_KRUH_ZOBRAZENY = False

        Panel_zaobli_kruh_kruh.BackgroundImage = IKONA_ZAOBLIT_KRUZNICU_A_KRUZNICU_OFF

        ZAOBLENIE_HRANY_K_K_UZ_DEFINOVANY_VARIANT = False

    End Sub
    ''' <summary>
    ''' Mirroring opens no dialog. Arming sets phase 0 and empties all six arrays, so a new mirror
    ''' starts with no selected points, lines or circles and no results.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_ZRKADLENIE()

        ZRKADLENIE_PRVKOV = True
        ZRKADLENIE_PRVKOV_UDALOST.FAZA = 0

        Panel_MIRROR.BackgroundImage = IKONA_MIROR_ON

        ' Each ReDim Preserve(-1) leaves a zero-length array rather than Nothing.
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_BODY_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_PRIAMKY_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_KRUZNICE_ZRKADLENIA(-1)

        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA(-1)

        ' Point markers are cleared before the redraw so none appear with the fresh mirror state.
        ReDim Preserve ZNACKA_BODU(-1)
        KRESLIC()

    End Sub
    ''' <summary>
    ''' Cancelling empties the same six arrays and sets phase -1. Unlike arming, it leaves
    ''' ZNACKA_BODU untouched and doesn't call KRESLIC.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_ZRKADLENIE()

        ZRKADLENIE_PRVKOV = False
        ZRKADLENIE_PRVKOV_UDALOST.FAZA = -1

        Panel_MIRROR.BackgroundImage = IKONA_MIROR_OFF

        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_BODY_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_PRIAMKY_ZRKADLENIA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_KRUZNICE_ZRKADLENIA(-1)

        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA(-1)
        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA(-1)


    End Sub
    ''' <summary>
    ''' Arms the perpendicular-to-line instruction and resets its dialog to fixed defaults each
    ''' time: placed at the line's start, lengths 300 and 150, direction A.
    ''' </summary>
    Sub ZAVED_INSTRUKCIU_KOLMICA()
        KOLMICA_NA_PRIAMKU = True

        ' Exactly one radio button in each group is set True, so the dialog opens with a single
        ' choice selected.
        Form_kolmica_na_priamku.RadioButton_na_zaciatku_priamky.Checked = True
        Form_kolmica_na_priamku.RadioButton_na_konci_priamky.Checked = False
        Form_kolmica_na_priamku.RadioButton_v_strede_priamky.Checked = False
        Form_kolmica_na_priamku.RadioButton_vo_vzdialenosti_od_zaciatku.Checked = False
        Form_kolmica_na_priamku.RadioButton_vo_vzdialenosti_od_konca.Checked = False
        Form_kolmica_na_priamku.RadioButton_do_bodu_na_suradnici.Checked = False

        ' NumericUpDown throws ArgumentOutOfRangeException if Value lies outside its
        ' Minimum..Maximum, so 300 and 150 must fit the ranges set on these controls.
        Form_kolmica_na_priamku.NumericUpDown_dlzka1.Value = 300
        Form_kolmica_na_priamku.NumericUpDown_dlzka2.Value = 150

        Form_kolmica_na_priamku.RadioButton_smer_a.Checked = True
        Form_kolmica_na_priamku.RadioButton_smer_b.Checked = False
        Form_kolmica_na_priamku.RadioButton_smer_obojstranne.Checked = False

        ' Both coordinate boxes show the literal text "Nothing" until a point is picked.
        Form_kolmica_na_priamku.sur_x_value.Text = "Nothing"
        Form_kolmica_na_priamku.sur_y_value.Text = "Nothing"

        ' The select-line button starts red each time the instruction is armed.
        Form_kolmica_na_priamku.Button_vyber_priamku.BackColor = Color.Red


        'vypisem text do formulara
        Form_kolmica_na_priamku.Button_vyber_priamku.Text = PREKLAD_KOLMICA_TLAC_VYBER_PRIAMKU   'tlacidlo Vyber priamku
        Form_kolmica_na_priamku.Text = PREKLAD_KOLMICA_FORMULAR    'nadpis okna
        Form_kolmica_na_priamku.RadioButton_na_zaciatku_priamky.Text = PREKLAD_KOLMICA_NA_ZACIATKU_PRIAMKY  'RADIO BUTTON Na_zaciatku_priamky
        Form_kolmica_na_priamku.RadioButton_na_konci_priamky.Text = PREKLAD_KOLMICA_NA_KONCI_PRIAMKY  'RADIO BUTTON Na_konci_priamky
        Form_kolmica_na_priamku.RadioButton_v_strede_priamky.Text = PREKLAD_KOLMICA_V_STREDE_PRIAMKY  'RADIO BUTTON V_strede_priamky
        Form_kolmica_na_priamku.RadioButton_vo_vzdialenosti_od_zaciatku.Text = PREKLAD_KOLMICA_VO_VZDIALENOSTI_OD_ZACIATKU  'RADIO BUTTON Vo_vzdialenosti_od_zaciatku
        Form_kolmica_na_priamku.RadioButton_vo_vzdialenosti_od_konca.Text = PREKLAD_KOLMICA_VO_VZDIALENOSTI_OD_KONCA  'RADIO BUTTON Vo_vzdialenosti_od_konca
        Form_kolmica_na_priamku.GroupBox_orientacia.Text = PREKLAD_KOLMICA_ORIENTACIA   'GROUP BOX Orientacia
        Form_kolmica_na_priamku.RadioButton_smer_a.Text = PREKLAD_KOLMICA_ORIENTACIA_A   'RADIO BUTTON Orientacia A
        Form_kolmica_na_priamku.RadioButton_smer_b.Text = PREKLAD_KOLMICA_ORIENTACIA_B   'RADIO BUTTON Orientacia B
        Form_kolmica_na_priamku.RadioButton_smer_obojstranne.Text = PREKLAD_KOLMICA_OBOJSTRANNE  'RADIO BUTTON Obojstranne
        Form_kolmica_na_priamku.Button_ZVOL_BOD.Text = PREKLAD_KOLMICA_TLAC_VYBER_BOD   'Vyber bod
        Form_kolmica_na_priamku.Label_sur_X.Text = PREKLAD_KOLMICA_SUR_X   'nazov suradnice X
        Form_kolmica_na_priamku.Label_sur_Y.Text = PREKLAD_KOLMICA_SUR_Y   'nazov suradnice Y
        Form_kolmica_na_priamku.Button_ok.Text = PREKLAD_KOLMICA_TLAC_OK   'nazov tlacidla ok
        Form_kolmica_na_priamku.Button_cancel.Text = PREKLAD_KOLMICA_TLAC_CANCEL  'nazov tlacidla cancel
        Form_kolmica_na_priamku.Label_dlzka_kolmice.Text = PREKLAD_KOLMICA_DLZKA_KOLMICE  'LABEL Dlzka kolmice
        Form_kolmica_na_priamku.Label_vzdialenost.Text = PREKLAD_KOLMICA_VZDIALENOST  'LABEL Vzdialenost
        Form_kolmica_na_priamku.RadioButton_do_bodu_na_suradnici.Text = PREKLAD_KOLMICA_DO_BODU  'RADIO BUTTON Do bodu
        ' The toolbar icon switches to its active image only after all captions are filled.
        Panel_KOLMICA_PRIAMKA.BackgroundImage = IKONA_KOLMICA_NA_PRIAMKU_ON





        Dim pozicia_dial As New Point
        pozicia_dial.X = Me.Location.X
        pozicia_dial.Y = Me.Location.Y + 250
        Form_kolmica_na_priamku.Location = pozicia_dial

        Form_kolmica_na_priamku.Show()
        KRESLIC()

    End Sub
    ''' <summary>
    ''' Cancels the perpendicular. It closes the dialog if it is open, restores the icon and clears
    ''' both selection flags, so the next use must select the line and point again.
    ''' </summary>
    Sub ZRUS_INSTRUKCIU_KOLMICA()

        If Application.OpenForms.OfType(Of Form_kolmica_na_priamku).Any Then
            Form_kolmica_na_priamku.Close()
        Else

        End If


        KOLMICA_NA_PRIAMKU = False

        Panel_KOLMICA_PRIAMKA.BackgroundImage = IKONA_KOLMICA_NA_PRIAMKU_OFF


        KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU_SELEKTOVANA = False
        KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD_SELEKTOVNY = False


    End Sub


End Class
