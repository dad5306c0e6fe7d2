' Rebuilds the profiling toolpath from the profiling form's current settings and redraws it. The
' single method reads the profile list held on Form1 and gathers tool diameter, extensions,
' lead-in, lead-out, depth and option values from the form's controls. Along the way it sets which
' controls are enabled, so that the correction, spiral and strategy choices stay consistent with
' each other. It then passes everything to Form1.PROFILOVANIE_Z_PROFILU, stores the returned
' profiles in a Form1 field, refreshes the list box and calls Form1.KRESLIC.
Imports System.Windows.Forms

Imports System.IO.Ports
Imports System.Management
Partial Public Class Form_OPERACIE_PROFILOVAT
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Each call recomputes the whole output from the current control values, so it can be run
    ''' after any single setting changes.
    ''' </summary>
    Public Sub OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()

        ' Nothing is read, recomputed or drawn unless Form1 has marked its values as already
        ' placed into this form; otherwise the method returns without touching the controls.
        If Form1.FORMULAR_OPERACIA_PROFILOVAT_PREMENNE_DOSADENE_DO_FORMULARU = True Then

            Dim ZAPAMATAJ_PROFIL() As Form1.UNIVERZALNY_PROFIL_STR = {}

            ' VB arrays are reference types, so this is the same array Form1 holds, not a copy,
            ' and it is what the generator receives.
            Dim PROFIL() As Form1.UNIVERZALNY_PROFIL_STR = Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED
            Dim PRIEMER_NASTROJA As Double = NumericUpDown_priemer_nastroja.Value
            Dim PREDLZENIE_ZACIATOK As Double = NumericUpDown_predlz_zaciatok.Value
            Dim PREDLZENIE_KONIEC As Double = NumericUpDown_predlz_koniec.Value
            Dim PREJAZD_CEZ_UZATVORENIE As Double = NumericUpDown_prejazd_cez_uzatvorenie.Value

            Dim MINIMALNE_R_TOOLA_V_ROHU As Double = NumericUpDown_minimany_r_vo_vnutry_rohu.Value

            Dim PRIDAVOK_K_ROHOM_XY As Double = NumericUpDown_pridavok_XY.Value

            Dim SUSLEDNE_AJ_OPEN_PROFIL_TRUE As Boolean = False
            If CheckBox_susledne.Checked = True Then SUSLEDNE_AJ_OPEN_PROFIL_TRUE = True Else SUSLEDNE_AJ_OPEN_PROFIL_TRUE = False

            Dim KOREKCIA_TRUE As Boolean = False
            If CheckBox_s_korekciou.Checked = True Then KOREKCIA_TRUE = True Else KOREKCIA_TRUE = False


            ' Correction enables the correction register and disables the XY corner allowance, and
            ' without correction the reverse holds, so only one of the two is ever offered.
            If KOREKCIA_TRUE = True Then

                If ComboBox_strategia.SelectedIndex = 0 Then
                    NumericUpDown_pridavok_XY.Enabled = False
                    Label_pridavok_XY.Enabled = False
                    NumericUpDown_register_korekcie.Enabled = True
                    Label_register_korekcie.Enabled = True
                    CheckBox_po_spirale.Enabled = True
                End If

                If ComboBox_strategia.SelectedIndex = 1 Then
                    NumericUpDown_pridavok_XY.Enabled = False
                    Label_pridavok_XY.Enabled = False
                    NumericUpDown_register_korekcie.Enabled = True
                    Label_register_korekcie.Enabled = True
                    ' Strategy 1 does not allow a spiral, so the box is cleared before it is read
                    ' below and SPIRALA_TRUE is False for strategy 1 whether or not correction is
                    ' on.
                    CheckBox_po_spirale.Enabled = False
                    CheckBox_po_spirale.Checked = False
                End If


                ' With correction on, type index 0 is not accepted for the lead-in or lead-out and
                ' is replaced by 1. The remembered lead-out value is moved the same way so that it
                ' matches the combo box.
                If ComboBox_typ_nabehu.SelectedIndex = 0 Then ComboBox_typ_nabehu.SelectedIndex = 1
                If COMBO_BOX_VYBEH_OLD_VALUE = 0 Then COMBO_BOX_VYBEH_OLD_VALUE = 1
                If ComboBox_typ_vybehu.SelectedIndex = 0 Then ComboBox_typ_vybehu.SelectedIndex = 1

            Else
                'ak nie sme v korekcii (v skresleni) - moznost pridavku XY
                If ComboBox_strategia.SelectedIndex = 0 Then
                    NumericUpDown_pridavok_XY.Enabled = True
                    Label_pridavok_XY.Enabled = True
                    NumericUpDown_register_korekcie.Enabled = False
                    Label_register_korekcie.Enabled = False
                    CheckBox_po_spirale.Enabled = True
                End If

                If ComboBox_strategia.SelectedIndex = 1 Then
                    NumericUpDown_pridavok_XY.Enabled = True
                    Label_pridavok_XY.Enabled = True
                    NumericUpDown_register_korekcie.Enabled = False
                    Label_register_korekcie.Enabled = False
                    CheckBox_po_spirale.Enabled = False
                    CheckBox_po_spirale.Checked = False
                End If

            End If

            Dim STRANA_A_TRUE As Boolean = False
            If RadioButton_strana_A.Checked = True Then STRANA_A_TRUE = True Else STRANA_A_TRUE = False
            Dim STRANA_B_TRUE As Boolean = False
            If RadioButton_strana_B.Checked = True Then STRANA_B_TRUE = True Else STRANA_B_TRUE = False

            Dim STRANA_A As Boolean = False
            ' If both radio buttons or neither are checked, STRANA_A keeps False, which is the
            ' same result as side B.
            If (STRANA_A_TRUE = True) And (STRANA_B_TRUE = False) Then STRANA_A = True
            If (STRANA_A_TRUE = False) And (STRANA_B_TRUE = True) Then STRANA_A = False


            Dim SPIRALA_TRUE As Boolean = False
            If CheckBox_po_spirale.Checked = True Then SPIRALA_TRUE = True Else SPIRALA_TRUE = False

            ' Spiral takes priority over correction. For example, with strategy 0 and both boxes
            ' checked, KOREKCIA_TRUE was read as True above but is forced to False here, so the
            ' generator receives spiral True and correction False.
            If SPIRALA_TRUE = True Then

                CheckBox_s_korekciou.Enabled = False
                CheckBox_s_korekciou.Checked = False
                KOREKCIA_TRUE = False
                NumericUpDown_register_korekcie.Enabled = False
                Label_register_korekcie.Enabled = False
            Else

                CheckBox_s_korekciou.Enabled = True

                If CheckBox_s_korekciou.Checked = True Then
                    Label_register_korekcie.Enabled = True
                    NumericUpDown_register_korekcie.Enabled = True

                Else
                    '---meno registra---
                    Label_register_korekcie.Enabled = False
                    NumericUpDown_register_korekcie.Enabled = False
                End If

            End If


            ' Lead-in, lead-out and depth settings are packed into fresh structures on every call,
            ' so no values are carried over from an earlier run.
            Dim NABEH As New Form1.NABEH
            NABEH.UHOL_NABEH = System.Convert.ToDouble(NumericUpDown_uhol_nabehu.Value)
            NABEH.POLOMER_OBLUKU_NABEH = System.Convert.ToDouble(NumericUpDown_nabeh_R.Value)
            NABEH.DLZKA_NABEH = System.Convert.ToDouble(NumericUpDown_dlzka_nabehu.Value)
            NABEH.KOLME_PRIBLIZENIE_NABEH = System.Convert.ToDouble(NumericUpDown_kolme_priblizenie_nabeh.Value)

            Dim VYBEH As New Form1.VYBEH
            VYBEH.UHOL_VYBEH = System.Convert.ToDouble(NumericUpDown_uhol_vybehu.Value)
            VYBEH.POLOMER_OBLUKU_VYBEH = System.Convert.ToDouble(NumericUpDown_vybeh_R.Value)
            VYBEH.DLZKA_VYBEH = System.Convert.ToDouble(NumericUpDown_dlzka_vybehu.Value)
            VYBEH.KOLME_PRIBLIZENIE_VYBEH = System.Convert.ToDouble(NumericUpDown_kolme_priblizenie_vybeh.Value)

            Dim VYSKY As New Form1.VYSKY_HLBKY
            VYSKY.PREJAZD = System.Convert.ToDouble(NumericUpDown_prejazd.Value)
            VYSKY.Z_DO_ZABERU = System.Convert.ToDouble(NumericUpDown_nabeh_Z_do_zaberu.Value)
            VYSKY.START_Z = System.Convert.ToDouble(NumericUpDown_start_hlbka.Value)
            VYSKY.CIELOVA_Z = System.Convert.ToDouble(NumericUpDown_cielova_hlbka.Value)
            VYSKY.UBYTOK_NA_ZABER = System.Convert.ToDouble(NumericUpDown_ubytok_na_zaber.Value)

            Dim TYP_NAB_VYB As New Form1.NABEH_VYBEH_TYP
            ' SelectedIndex is passed as it stands and would be -1 if nothing were selected.
            TYP_NAB_VYB.TYP_NABEH = ComboBox_typ_nabehu.SelectedIndex
            TYP_NAB_VYB.TYP_VYBEH = ComboBox_typ_vybehu.SelectedIndex

            Dim ROVNAKY_NABEH_VYBEH As Boolean = CheckBox_rovnaky_nabeh_vybeh.Checked

            If ComboBox_strategia.SelectedIndex = 0 Then 'zvosku (od rohu)

            End If

            If ComboBox_strategia.SelectedIndex = 1 Then 'z kontury
                If SPIRALA_TRUE = True Then
                    CheckBox_po_spirale.Enabled = False
                    CheckBox_po_spirale.Checked = False
                End If

            End If

            ' Like the type indexes, this is the raw list position and would be -1 with no
            ' selection.
            Dim ZACIATOK_NABEHU_INDEX As Integer = ComboBox_zaciatok_nabehu.SelectedIndex

            ' Arguments are positional, so their order must match the generator's parameter list.
            ' The result replaces whatever output the previous call stored.
            Form1.FORMULAR_OPERACIA_PROFILOVAT_PROFILY_VYSTUP = Form1.PROFILOVANIE_Z_PROFILU(PROFIL, PRIEMER_NASTROJA, PREDLZENIE_ZACIATOK, PREDLZENIE_KONIEC, PREJAZD_CEZ_UZATVORENIE, SUSLEDNE_AJ_OPEN_PROFIL_TRUE, KOREKCIA_TRUE, STRANA_A, NABEH, VYBEH, MINIMALNE_R_TOOLA_V_ROHU, PRIDAVOK_K_ROHOM_XY, SPIRALA_TRUE, VYSKY, TYP_NAB_VYB, ROVNAKY_NABEH_VYBEH, ZACIATOK_NABEHU_INDEX)

            ListBox_profilovanie_profily.Refresh()

            ' Redrawing comes after the new output has been stored and the list box refreshed.
            Form1.KRESLIC()

        End If

    End Sub

End Class
