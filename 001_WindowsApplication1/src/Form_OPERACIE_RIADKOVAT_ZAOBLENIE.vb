' A form that gathers the settings for the operation computed by
' Form1.OPERACIA_RIADKOVAT_ZAOBLENIE: tool diameter and radius, fillet radius, XY allowance,
' heights, feeds, lead-in and profile extensions. Its input is the list of profiles kept in
' Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED, which the owner-drawn list box
' mirrors index for index. Nearly every control change reruns
' OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE. That method reads all controls, stores the computed
' profiles in a shared Form1 field, resizes the preview slider and triggers repaints, but only
' once Form1's "values filled in" flag is True. ULOZ_INSTRUKCIU_RIADKOVAT_ZAOBLENIE_POSTUP builds
' the same arguments and returns the result instead of storing it. Closing the form resets the
' shared flags and empties the shared arrays.
Imports System.Drawing.Drawing2D

Partial Public Class Form_OPERACIE_RIADKOVAT_ZAOBLENIE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' KeyPreview lets the form see KeyDown before the focused control does, so the Escape handler
    ''' below works whichever input box has focus.
    ''' </summary>
    Private Sub Form_OPERACIE_RIADKOVAT_ZAOBLENIE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
    End Sub


    ''' <summary>
    ''' Reads every control the same way OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE does and returns
    ''' Form1's computed profile array directly. It is not gated by the filled-in flag and does not
    ''' touch the stored output, the slider or the preview.
    ''' </summary>
    Public Function ULOZ_INSTRUKCIU_RIADKOVAT_ZAOBLENIE_POSTUP() As Form1.UNIVERZALNY_PROFIL_STR()
        Dim ZACIATOK_NABEHU, POZITIVNY_NEGATIVNY_PREJAZD As Boolean
        Dim UNIVERZALNY_PROFIL_PRE_FUNKCIU() As Form1.UNIVERZALNY_PROFIL_STR
        ' The empty array is replaced straight away by the shared list of profiles, so the
        ' computation works on whatever the list box currently shows.
        ReDim UNIVERZALNY_PROFIL_PRE_FUNKCIU(-1)

        UNIVERZALNY_PROFIL_PRE_FUNKCIU = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED
        Dim NAZOV = ""
        Dim NAJAZD_NA_BEZPECNE_Z, UBYTOK_NA_ZABER, CIELOVA_Z, POSUV, PRISUV, PREDLZENIE_ZACIATOK_PROFILU, PREDLZENIE_KONIEC_PROFILU, PREJAZD, NABEH, PRIEMER_FREZY, RADIUS_FREZY, POLOMER_ZAOBLENIE, POLOMER_ZAOBLENIE_EKVIDISTANTA, PRIDAVOK_XY, CIELOVA_HLBKA_Z, Z_DO_ZABERU, START_HLBKA_Z, PREJAZD_cez_uzatvorenie_pouzit As Double
        Dim STRANA_VYPOCTU, POUZIT_ZACIATOK_NABEHU, STRATEGIA As Integer
        Dim PREDLZENIE_ZACIATOK_PROFILU_POUZIT, PREDLZENIE_KONIEC_PROFILU_POUZIT, STRANA_A, STRANA_B, STRANA_C, ROVINNA_OBLAST_NA_SPODU, RADIUS_ZAOBLENIA, ZACIATOK_NABEHU_1_POLOZKA, STRMA_STENA_NA_ZACIATKU As Boolean
        Dim VYSKY_HLBKY_PARAMETRE As Form1.VYSKY_HLBKY

        ' NumericUpDown values are Decimal and are converted to Double because the computation
        ' takes Double arguments.
        PRIEMER_FREZY = CType(Me.NumericUpDown_priemer_nastroja.Value, Double)
        RADIUS_FREZY = CType(Me.NumericUpDown_radius_nastroja.Value, Double)
        POLOMER_ZAOBLENIE = CType(Me.NumericUpDown_polomer_zaoblenia.Value, Double)
        STRMA_STENA_NA_ZACIATKU = Me.CheckBox_strma_stena_na_zaciatku.Checked
        ROVINNA_OBLAST_NA_SPODU = Me.CheckBox_rovinna_oblast_na_spodu.Checked
        PRIDAVOK_XY = CType(Me.NumericUpDown_pridavok_XY.Value, Double)
        ' The raw combo index is passed on, so -1 reaches the computation when nothing is
        ' selected.
        POUZIT_ZACIATOK_NABEHU = Me.ComboBox_zaciatok_nabehu.SelectedIndex
        PREDLZENIE_ZACIATOK_PROFILU = CType(Me.NumericUpDown_predlz_zaciatok.Value, Double)
        PREDLZENIE_KONIEC_PROFILU = CType(Me.NumericUpDown_predlz_koniec.Value, Double)

        PREJAZD_cez_uzatvorenie_pouzit = CType(Me.NumericUpDown_prejazd_cez_uzatvorenie.Value, Double)
        NAJAZD_NA_BEZPECNE_Z = CType(Me.NumericUpDown_najazd_na_bezpecne_Z.Value, Double)
        POSUV = CType(Me.NumericUpDown_posuv.Value, Double)
        PRISUV = CType(Me.NumericUpDown_prisuv.Value, Double)
        NABEH = CType(Me.NumericUpDown_nabeh.Value, Double)

        ' Combo indices 0, 1 and 2 map to strategies 1, 2 and 3; any other index, such as -1 with
        ' no selection, leaves STRATEGIA at its default of 0.
        If (Me.ComboBox_strategia.SelectedIndex = 0) Then STRATEGIA = 1
        If (Me.ComboBox_strategia.SelectedIndex = 1) Then STRATEGIA = 2
        If (Me.ComboBox_strategia.SelectedIndex = 2) Then STRATEGIA = 3

        ' STRANA_C ends True only when radio A is checked and B is not. Every other combination,
        ' including B checked or neither checked, leaves it False, so only this one Boolean tells
        ' the computation which side was chosen.
        STRANA_A = False

        If (Me.RadioButton_strana_A.Checked = True) Then STRANA_A = True Else STRANA_A = False

        STRANA_B = False
        If (Me.RadioButton_strana_B.Checked = True) Then STRANA_B = True Else STRANA_B = False
        STRANA_C = False
        If (STRANA_A = True And STRANA_B = False) Then STRANA_C = True
        If (STRANA_A = False And STRANA_B = True) Then STRANA_C = False

        ' The two Ifs together copy the checkbox state, True or False, into the flag.
        If (Me.CheckBox_POZITIVNY_NEGATIVNY.Checked = True) Then POZITIVNY_NEGATIVNY_PREJAZD = True
        If (Me.CheckBox_POZITIVNY_NEGATIVNY.Checked = False) Then POZITIVNY_NEGATIVNY_PREJAZD = False


        ' VYSKY_HLBKY is filled field by field without New, so it is a value type; target Z and
        ' the Z-to-engagement value are fixed at zero here rather than read from a control.
        VYSKY_HLBKY_PARAMETRE.PREJAZD = Me.NumericUpDown_prejazd.Value
        VYSKY_HLBKY_PARAMETRE.START_Z = Me.NumericUpDown_start_hlbka.Value
        VYSKY_HLBKY_PARAMETRE.UBYTOK_NA_ZABER = Me.NumericUpDown_ubytok_na_zaber.Value
        VYSKY_HLBKY_PARAMETRE.CIELOVA_Z = 0.0
        VYSKY_HLBKY_PARAMETRE.Z_DO_ZABERU = 0.0
        ' The arguments are positional and must stay in the exact order of
        ' Form1.OPERACIA_RIADKOVAT_ZAOBLENIE's parameters; swapping two Doubles would compile but
        ' compute with the wrong values.
        Return Form1.OPERACIA_RIADKOVAT_ZAOBLENIE(UNIVERZALNY_PROFIL_PRE_FUNKCIU, STRANA_C, STRATEGIA, PRIEMER_FREZY, RADIUS_FREZY, POLOMER_ZAOBLENIE, STRMA_STENA_NA_ZACIATKU, ROVINNA_OBLAST_NA_SPODU, VYSKY_HLBKY_PARAMETRE, PRIDAVOK_XY, PREJAZD_cez_uzatvorenie_pouzit, POUZIT_ZACIATOK_NABEHU, PREDLZENIE_ZACIATOK_PROFILU, PREDLZENIE_KONIEC_PROFILU, NABEH, NAJAZD_NA_BEZPECNE_Z, POSUV, PRISUV, POZITIVNY_NEGATIVNY_PREJAZD)
    End Function

    ''' <summary>
    ''' Each CheckedChanged, ValueChanged and SelectedIndexChanged handler below only reruns the
    ''' computation, so the preview follows every edit at once.
    ''' </summary>
    Private Sub CheckBox_strma_stena_na_zaciatku_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_strma_stena_na_zaciatku.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub CheckBox_POZITIVNY_NEGATIVNY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_POZITIVNY_NEGATIVNY.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    ''' <summary>
    ''' Recomputes from the current controls and publishes the result; any control change made
    ''' before Form1 sets the filled-in flag, or after FormClosing clears it, is ignored.
    ''' </summary>
    Public Sub OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
        Dim ZACIATOK_NABEHU, POZITIVNY_NEGATIVNY_PREJAZD As Boolean
        Dim UNIVERZALNY_PROFIL_PRE_FUNKCIU() As Form1.UNIVERZALNY_PROFIL_STR
        If (Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PREMENNE_DOSADENE_DO_FORMULARU = True) Then
            ReDim UNIVERZALNY_PROFIL_PRE_FUNKCIU(-1)
            UNIVERZALNY_PROFIL_PRE_FUNKCIU = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED
            Dim NAZOV = ""
            Dim NAJAZD_NA_BEZPECNE_Z, UBYTOK_NA_ZABER, CIELOVA_Z, POSUV, PRISUV, PREDLZENIE_ZACIATOK_PROFILU, PREDLZENIE_KONIEC_PROFILU, PREJAZD, NABEH, PRIEMER_FREZY, RADIUS_FREZY, POLOMER_ZAOBLENIE, POLOMER_ZAOBLENIE_EKVIDISTANTA, PRIDAVOK_XY, CIELOVA_HLBKA_Z, Z_DO_ZABERU, START_HLBKA_Z, PREJAZD_cez_uzatvorenie_pouzit As Double
            Dim STRANA_VYPOCTU, POUZIT_ZACIATOK_NABEHU, STRATEGIA As Integer
            Dim PREDLZENIE_ZACIATOK_PROFILU_POUZIT, PREDLZENIE_KONIEC_PROFILU_POUZIT, STRANA_A, STRANA_B, STRANA_C, ROVINNA_OBLAST_NA_SPODU, RADIUS_ZAOBLENIA, ZACIATOK_NABEHU_1_POLOZKA, STRMA_STENA_NA_ZACIATKU As Boolean

            PRIEMER_FREZY = CType(Me.NumericUpDown_priemer_nastroja.Value, Double)
            RADIUS_FREZY = CType(Me.NumericUpDown_radius_nastroja.Value, Double)
            POLOMER_ZAOBLENIE = CType(Me.NumericUpDown_polomer_zaoblenia.Value, Double)
            STRMA_STENA_NA_ZACIATKU = Me.CheckBox_strma_stena_na_zaciatku.Checked
            ROVINNA_OBLAST_NA_SPODU = Me.CheckBox_rovinna_oblast_na_spodu.Checked
            PRIDAVOK_XY = CType(Me.NumericUpDown_pridavok_XY.Value, Double)
            POUZIT_ZACIATOK_NABEHU = Me.ComboBox_zaciatok_nabehu.SelectedIndex
            PREDLZENIE_ZACIATOK_PROFILU = CType(Me.NumericUpDown_predlz_zaciatok.Value, Double)
            PREDLZENIE_KONIEC_PROFILU = CType(Me.NumericUpDown_predlz_koniec.Value, Double)
            NABEH = CType(Me.NumericUpDown_nabeh.Value, Double)
            PREJAZD_cez_uzatvorenie_pouzit = CType(Me.NumericUpDown_prejazd_cez_uzatvorenie.Value, Double)
            NAJAZD_NA_BEZPECNE_Z = CType(Me.NumericUpDown_najazd_na_bezpecne_Z.Value, Double)
            POSUV = CType(Me.NumericUpDown_posuv.Value, Double)
            PRISUV = CType(Me.NumericUpDown_prisuv.Value, Double)

            If (Me.ComboBox_strategia.SelectedIndex = 0) Then STRATEGIA = 1
            If (Me.ComboBox_strategia.SelectedIndex = 1) Then STRATEGIA = 2
            If (Me.ComboBox_strategia.SelectedIndex = 2) Then STRATEGIA = 3

            STRANA_A = False

            If (Me.RadioButton_strana_A.Checked = True) Then STRANA_A = True Else STRANA_A = False
            STRANA_B = False
            If (Me.RadioButton_strana_B.Checked = True) Then STRANA_B = True Else STRANA_B = False
            STRANA_C = False
            If (STRANA_A = True And STRANA_B = False) Then STRANA_C = True
            If (STRANA_A = False And STRANA_B = True) Then STRANA_C = False
            If (Me.CheckBox_POZITIVNY_NEGATIVNY.Checked = True) Then POZITIVNY_NEGATIVNY_PREJAZD = True
            If (Me.CheckBox_POZITIVNY_NEGATIVNY.Checked = False) Then POZITIVNY_NEGATIVNY_PREJAZD = False

            ' Declared fresh inside the If, so each recomputation starts from a zeroed structure
            ' before the three read values are set.
            Dim VYSKY_HLBKY_PARAMETRE As Form1.VYSKY_HLBKY
            VYSKY_HLBKY_PARAMETRE.PREJAZD = Me.NumericUpDown_prejazd.Value
            VYSKY_HLBKY_PARAMETRE.START_Z = Me.NumericUpDown_start_hlbka.Value
            VYSKY_HLBKY_PARAMETRE.UBYTOK_NA_ZABER = Me.NumericUpDown_ubytok_na_zaber.Value
            VYSKY_HLBKY_PARAMETRE.CIELOVA_Z = 0.0
            VYSKY_HLBKY_PARAMETRE.Z_DO_ZABERU = 0.0

            ' The result goes into a shared Form1 field, so other code reading it sees the latest
            ' parameters after every edit.
            Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PROFILY_VYSTUP = Form1.OPERACIA_RIADKOVAT_ZAOBLENIE(UNIVERZALNY_PROFIL_PRE_FUNKCIU, STRANA_C, STRATEGIA, PRIEMER_FREZY, RADIUS_FREZY, POLOMER_ZAOBLENIE, STRMA_STENA_NA_ZACIATKU, ROVINNA_OBLAST_NA_SPODU, VYSKY_HLBKY_PARAMETRE, PRIDAVOK_XY, PREJAZD_cez_uzatvorenie_pouzit, POUZIT_ZACIATOK_NABEHU, PREDLZENIE_ZACIATOK_PROFILU, PREDLZENIE_KONIEC_PROFILU, NABEH, NAJAZD_NA_BEZPECNE_Z, POSUV, PRISUV, POZITIVNY_NEGATIVNY_PREJAZD)

            ' The slider range comes from the simulator array, not from the output just computed;
            ' for example, 5 simulator entries give slider positions 0 to 4.
            Me.TrackBar1.Minimum = 0
            Me.TrackBar1.Maximum = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PRE_SIMULATOR.Length - 1

            ' Invalidate only schedules a repaint; the actual drawing happens in
            ' Panel_nahlad_Paint through KRESLI_NAHLAD_NA_PANEL.
            Me.Panel_nahlad.Invalidate()

            ' Refresh makes the owner-drawn list repaint each row through DrawItem, so the icons
            ' and names reflect the shared array as it is now.
            Me.ListBox_riadkovat_zaoblenie_profily.Refresh()
            ' Called last, after the shared output is updated, so Form1's drawing uses the new
            ' result.
            Form1.KRESLIC()
        End If
    End Sub


    Private Sub Button_ZRUSIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZRUSIT.Click
        Me.Close()
    End Sub

    Private Sub Form_OPERACIE_RIADKOVAT_ZAOBLENIE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '' ak uzivatel stiskne ESC tak zavri formular
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Rows are drawn from the shared profile array at the same index as the list item, so the list
    ''' box items and that array must always have the same count and order.
    ''' </summary>
    Private Sub ListBox_riadkovat_zaoblenie_profily_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_riadkovat_zaoblenie_profily.DrawItem
        ' The control can ask for index -1, for example when the list is empty, and there is no
        ' profile to read then.
        If (e.Index = -1) Then Exit Sub
        e.DrawBackground()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' The two Ifs cover both values of START_P_USED on the profile's first object and draw a
        ' 26 by 15 icon inset 1 pixel from the row corner.
        If (Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(e.Index).POLE_OBJEKTOV(0).START_P_USED = False) Then e.Graphics.DrawImage(Form1.PROFIL_NEUZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)
        If (Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(e.Index).POLE_OBJEKTOV(0).START_P_USED = True) Then e.Graphics.DrawImage(Form1.PROFIL_UZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)


        ' The name is drawn 79 pixels in from the left, leaving room for the icon.
        Dim MYTEXT As String = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(e.Index).NAZOV
        ' The font is created and disposed for every row drawn, so no GDI object is kept between
        ' paints.
        Using FONT_POLOZKY As New Font("Courier New", 10)
            e.Graphics.DrawString(MYTEXT, FONT_POLOZKY, Brushes.Black, e.Bounds.X + 79, e.Bounds.Y + 1)
        End Using
    End Sub

    Private Sub CheckBox_rovinna_oblast_na_spodu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_rovinna_oblast_na_spodu.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    ''' <summary>
    ''' Switching sides raises CheckedChanged on both radio buttons, so the computation runs twice
    ''' per switch; the later run sees the final state.
    ''' </summary>
    Private Sub RadioButton_strana_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_A.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub RadioButton_strana_B_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_B.CheckedChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub ComboBox_strategia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_strategia.SelectedIndexChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub NumericUpDown_polomer_zaoblenia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_polomer_zaoblenia.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub NumericUpDown_pridavok_XY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_pridavok_XY.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub NumericUpDown_prejazd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub NumericUpDown_start_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_start_hlbka.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_cielova_hlbka.ValueChanged

    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ubytok_na_zaber.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub NumericUpDown_drsnost_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_drsnost.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub NumericUpDown_najazd_na_bezpecne_Z_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_najazd_na_bezpecne_Z.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub ComboBox_zaciatok_nabehu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_zaciatok_nabehu.SelectedIndexChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub NumericUpDown_nabeh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_nabeh.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    Private Sub NumericUpDown_predlz_zaciatok_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlz_zaciatok.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub


    Private Sub NumericUpDown_predlz_koniec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlz_koniec.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()

    End Sub


    Private Sub NumericUpDown_prejazd_cez_uzatvorenie_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_prejazd_cez_uzatvorenie.ValueChanged
        OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
    End Sub

    ''' <summary>
    ''' Opens the profile picker without blocking and flags it in Form1 as shown. Its combo is
    ''' filled with the names of all Form1.UNIVERZALNY_PROFIL entries in array order, so a combo
    ''' index equals the array index.
    ''' </summary>
    Private Sub Button_pridaj_profil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pridaj_profil.Click
        Form1.FORMULAR_LIST_PROFILOV = True
        Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = True
        Form_LIST_PROFILOV.ComboBox1.Items.Clear()

        For UI = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
            Form_LIST_PROFILOV.ComboBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(UI).NAZOV)
        Next

        Dim POINT1 As Point
        ' The picker is placed at an offset from this form; a form at (100, 50) puts it at (300,
        ' 200).
        POINT1.X = Me.Location.X + 200
        POINT1.Y = Me.Location.Y + 150
        Form_LIST_PROFILOV.Location = POINT1
        Form_LIST_PROFILOV.PREKLAD_LIST_PROFILOV()


        ' Show, not ShowDialog, so this form stays usable while the picker is open.
        Form_LIST_PROFILOV.Show()
    End Sub

    Private Sub Panel_nahlad_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_nahlad.Paint
        KRESLI_NAHLAD_NA_PANEL(e.Graphics)
    End Sub

    ''' <summary>
    ''' Scrolling only repaints the preview; no recomputation is done, unlike a parameter change.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Me.Panel_nahlad.Invalidate()
    End Sub

    ''' <summary>
    ''' Resets everything this form published in Form1: both flags and the edit mode go to False,
    ''' and the edit index goes to -1. Clearing the filled-in flag makes any later change event skip
    ''' the computation.
    ''' </summary>
    Private Sub Form_OPERACIE_RIADKOVAT_ZAOBLENIE_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE = False
        Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_FORMULAR_ZOBRAZENY = False
        ' ReDim Preserve to -1 leaves each shared array empty, so the next opening of the form
        ' starts with no profiles and no output.
        ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(-1)
        ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PROFILY_VYSTUP(-1)
        Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA = False
        Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_UPRAVA_INDEX = -1
        Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_PREMENNE_DOSADENE_DO_FORMULARU = False
        ReDim Preserve Form1.MINI_SIPKA(-1)
        ReDim Preserve Form1.ZNACKA_BODU(-1)
        ' Called after the arrays are emptied, so Form1's drawing works on the cleared state.
        Form1.KRESLIC()



    End Sub


    ''' <summary>
    ''' Removes the selected profile from the shared array and rebuilds the list box from the
    ''' returned array, keeping the index-for-index match that DrawItem relies on. For example,
    ''' deleting index 1 of three profiles leaves two, and the former index 2 becomes 1.
    ''' </summary>
    Private Sub Button_zmazaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zmazaz.Click
        If (Me.ListBox_riadkovat_zaoblenie_profily.SelectedIndex <> -1) Then
            ' The delete routine takes an array of indices, so the single selected index is
            ' wrapped in a one-element array.
            Dim MAZANY_INDEX(0) As Integer
            MAZANY_INDEX(0) = Me.ListBox_riadkovat_zaoblenie_profily.SelectedIndex
            Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED = Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED, MAZANY_INDEX)
            Me.ListBox_riadkovat_zaoblenie_profily.Items.Clear()

            For ULISTBOX = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1
                Me.ListBox_riadkovat_zaoblenie_profily.Items.Add(Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(ULISTBOX).NAZOV)
            Next

            ' The computation reruns so the output and preview no longer include the deleted
            ' profile.
            OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
        Else
            ' Reached when no list item is selected, including when the list is empty.
            MsgBox("Nieje profil pre zmazanie")

        End If

    End Sub

    ''' <summary>
    ''' Each KeyPress handler below passes its event arguments to the same Form1 routine, so every
    ''' numeric box handles typed keys alike.
    ''' </summary>
    Private Sub NumericUpDown_polomer_zaoblenia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_polomer_zaoblenia.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub
    Private Sub NumericUpDown_pridavok_XY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pridavok_XY.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub


    Private Sub NumericUpDown_posuv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_prisuv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prisuv.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_prejazd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prejazd.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_start_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_start_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_cielova_hlbka_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_cielova_hlbka.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_ubytok_na_zaber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ubytok_na_zaber.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_drsnost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_drsnost.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

End Class
