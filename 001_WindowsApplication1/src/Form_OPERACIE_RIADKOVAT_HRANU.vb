' Lets the user build an edge-machining operation from a list of profiles and its settings. It can
' also remove profiles from that list. Its state lives in shared members of Form1: the chosen
' profile array, the output array and the readiness flag. OBNOV_INSTRUKCIU_RIADKOVAT_HRANU reads
' every control, passes the values to Form1.OPERACIA_RIADKOVAT_HRANU and stores the result, then
' refreshes the slider, the preview and Form1's drawing. ULOZ_INSTRUKCIU_RIADKOVAT_HRANU_POSTUP
' builds the same argument list without touching the UI and returns the result. Adding profiles
' goes through Form_LIST_PROFILOV, and deleting happens here, after which the instruction is
' rebuilt.
Partial Public Class Form_OPERACIE_RIADKOVAT_HRANU
    Inherits System.Windows.Forms.Form


    Private Sub NumericUpDown_prisuv_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub NumericUpDown_posuv_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)

    End Sub


    Private Sub ListBox_profilovanie_profily_DrawItem(sender As System.Object, e As System.Windows.Forms.DrawItemEventArgs)

    End Sub

    Private Sub NumericUpDown_register_korekcie_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)

    End Sub

    Private Sub CheckBox_po_spirale_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub CheckBox_s_korekciou_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ComboBox_strategia_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button_zmazaz_Click(sender As System.Object, e As System.EventArgs) Handles Button_zmazaz.Click


        ' SelectedIndex is -1 when no row is selected, so the user gets a message and the shared
        ' array stays unchanged.
        If ListBox_riadkovat_hranu_profily.SelectedIndex <> -1 Then

            ' The helper gets the array and a one-element index array, and its return value
            ' replaces the shared array.
            Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED = Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED, {ListBox_riadkovat_hranu_profily.SelectedIndex})
            ' The list is rebuilt from the array in order, so row i always matches array element
            ' i, which the DrawItem handler relies on when it indexes the array with e.Index.
            ListBox_riadkovat_hranu_profily.Items.Clear()

            For i As Integer = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1
                ListBox_riadkovat_hranu_profily.Items.Add(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(i).NAZOV)
            Next

            ' The operation is recomputed so the output and preview match the remaining profiles.
            OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
        Else
            MsgBox("Nieje profil pre zmazanie")
        End If
    End Sub


    ''' <summary>
    ''' Recomputes the operation from the current control values and the shared profile array, then
    ''' stores the result in Form1 and redraws the dependent views.
    ''' </summary>
    Public Sub OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()

        ' The whole rebuild, redraw included, is skipped unless this shared Form1 flag is True.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PREMENNE_DOSADENE_DO_FORMULARU = True Then

            ' The empty declaration is immediately replaced by a reference to the shared array, so
            ' the operation receives that same array object.
            Dim PROFILY(-1) As Form1.UNIVERZALNY_PROFIL_STR
            PROFILY = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED
            ' NumericUpDown.Value is a Decimal and is converted implicitly to Double here and in
            ' the lines below.
            Dim PRIEMER_NASTROJA As Double = NumericUpDown_priemer_nastroja.Value
            Dim RADIUS_FREZY As Double = NumericUpDown_radius_nastroja.Value

            Dim VYSKA_HRANY As Double = NumericUpDown_dlzka_hrany.Value
            Dim UHOL_HRANY As Double = NumericUpDown_uhol_hrany.Value
            Dim STRMA_STENA_NA_ZACIATKU As Boolean = CheckBox_strma_stena_na_zaciatku.Checked
            Dim ROVINNA_OBLAST_NA_SPODU As Boolean = CheckBox_rovinna_oblast_na_spodu.Checked

            Dim PRIDAVOK_XY As Double = NumericUpDown_pridavok_XY.Value
            ' The raw combo index is passed through and is -1 when nothing is selected.
            Dim ZACIATOK_NABEHU As Integer = ComboBox_zaciatok_nabehu.SelectedIndex 'Z kodu
            Dim PREDLZENIE_START As Double = NumericUpDown_predlz_zaciatok.Value  'Z kodu
            Dim PREDLZENIE_KONIEC As Double = NumericUpDown_predlz_koniec.Value 'Z kodu
            Dim DLZKA_NABEHU As Double = NumericUpDown_nabeh.Value

            Dim PREJAZD_CEZ_UZATVORENIE As Double = NumericUpDown_prejazd_cez_uzatvorenie.Value
            Dim NAJAZD_NA_BEZPECNE_Z As Double = NumericUpDown_najazd_na_bezpecne_Z.Value
            Dim POSUV As Double = NumericUpDown_posuv.Value
            Dim PRISUV As Double = NumericUpDown_prisuv.Value
            Dim STRATEGIA As Integer

            ' Combo indices 0, 1 and 2 map to strategies 1, 2 and 3. Any other index, including
            ' -1, leaves STRATEGIA at its default 0.
            If ComboBox_strategia.SelectedIndex = 0 Then
                STRATEGIA = 1
            End If
            If ComboBox_strategia.SelectedIndex = 1 Then
                STRATEGIA = 2
            End If

            If ComboBox_strategia.SelectedIndex = 2 Then
                STRATEGIA = 3
            End If

            Dim STRANA_A As Boolean = False
            If RadioButton_strana_A.Checked = True Then
                STRANA_A = True
            Else
                STRANA_A = False
            End If
            Dim STRANA_B As Boolean = False
            If RadioButton_strana_B.Checked = True Then
                STRANA_B = True
            Else
                STRANA_B = False
            End If

            ' The flag is True only when side A is checked and B is not. With B checked, or with
            ' neither checked, it stays False.
            Dim ZVARIT_DO_PREDU As Boolean = False

            If STRANA_A = True And STRANA_B = False Then
                ZVARIT_DO_PREDU = True
            End If

            If STRANA_A = False And STRANA_B = True Then
                ZVARIT_DO_PREDU = False
            End If

            ' Only the pass height, start depth and step-down come from the form, while CIELOVA_Z
            ' and Z_DO_ZABERU start at 0.
            Dim VYSKY_HLBKY As New Form1.VYSKY_HLBKY
            VYSKY_HLBKY.PREJAZD = NumericUpDown_prejazd.Value
            VYSKY_HLBKY.START_Z = NumericUpDown_start_hlbka.Value
            VYSKY_HLBKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
            VYSKY_HLBKY.CIELOVA_Z = 0
            VYSKY_HLBKY.Z_DO_ZABERU = 0

            ' The result is stored in a shared Form1 field rather than returned, so other code
            ' reads it from there.
            Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PROFILY_VYSTUP = Form1.OPERACIA_RIADKOVAT_HRANU(PROFILY, ZVARIT_DO_PREDU, STRATEGIA, PRIEMER_NASTROJA, RADIUS_FREZY, VYSKA_HRANY, UHOL_HRANY, _
            STRMA_STENA_NA_ZACIATKU, ROVINNA_OBLAST_NA_SPODU, VYSKY_HLBKY, PRIDAVOK_XY, PREJAZD_CEZ_UZATVORENIE, ZACIATOK_NABEHU, PREDLZENIE_START, PREDLZENIE_KONIEC, _
            DLZKA_NABEHU, NAJAZD_NA_BEZPECNE_Z, POSUV, PRISUV)

            TrackBar1.Minimum = 0
            ' The slider spans the indices of the simulator array, read after the call above. For
            ' example, 40 entries give a range of 0 to 39.
            TrackBar1.Maximum = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_PRE_SIMULATOR.Length - 1
            Panel_nahlad.Invalidate()

            ListBox_riadkovat_hranu_profily.Refresh()

            ' Also redraws the main form, so it reflects the new operation.
            Form1.KRESLIC()
        End If

    End Sub

    ''' <summary>
    ''' Opens the profile picker: it sets two Form1 flags, fills the picker's combo with every
    ''' universal profile name and shows it non-modally near this form.
    ''' </summary>
    Private Sub Button_pridaj_profil_Click(sender As System.Object, e As System.EventArgs) Handles Button_pridaj_profil.Click
        Form1.FORMULAR_LIST_PROFILOV = True
        Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = True
        Form_LIST_PROFILOV.ComboBox1.Items.Clear()

        For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
            Form_LIST_PROFILOV.ComboBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(i).NAZOV)
        Next

        Dim P As New Point

        ' The picker is offset from this form's top-left corner, so a form at (100, 50) places it
        ' at (300, 200).
        P.X = Location.X + 200
        P.Y = Location.Y + 150

        Form_LIST_PROFILOV.Location = P
        Form_LIST_PROFILOV.PREKLAD_LIST_PROFILOV()
        Form_LIST_PROFILOV.Show()
    End Sub

    Private Sub ListBox_riadkovat_hranu_profily_DrawItem(sender As System.Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_riadkovat_hranu_profily.DrawItem

        ' Windows can request a draw with index -1, and with no row there is nothing to index.
        If e.Index = -1 Then
            Exit Sub
        End If

        e.DrawBackground()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Each profile must have at least one object, because the icon depends on the first
        ' object's START_P_USED value.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(e.Index).POLE_OBJEKTOV(0).START_P_USED = False Then
            ' The 26×15 icon sits 1 pixel inside the row. The name is drawn starting 79 pixels
            ' from the row's left edge, which leaves room for the icon.
            e.Graphics.DrawImage(Form1.PROFIL_NEUZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)
        End If

        If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(e.Index).POLE_OBJEKTOV(0).START_P_USED = True Then
            e.Graphics.DrawImage(Form1.PROFIL_UZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)
        End If

        Dim POPIS_LISTBOX As String = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(e.Index).NAZOV
        Using FONT_LISTBOX As New Font("Courier New", 10)
            e.Graphics.DrawString(POPIS_LISTBOX, FONT_LISTBOX, Brushes.Black, e.Bounds.X + 79, e.Bounds.Y + 1)
        End Using


    End Sub

    Private Sub Form_OPERACIE_RIADKOVAT_HRANU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form receive key events before the focused control does.
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Gathers the same inputs as OBNOV_INSTRUKCIU_RIADKOVAT_HRANU and returns the operation result
    ''' directly. It does not check the readiness flag, store the result or touch the UI. Both
    ''' argument lists must stay in the same order whenever the operation's parameters change.
    ''' </summary>
    Public Function ULOZ_INSTRUKCIU_RIADKOVAT_HRANU_POSTUP() As Form1.UNIVERZALNY_PROFIL_STR()


        Dim PROFILY(-1) As Form1.UNIVERZALNY_PROFIL_STR
        PROFILY = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED

        Dim PRIEMER_NASTROJA As Double = NumericUpDown_priemer_nastroja.Value
        Dim RADIUS_FREZY As Double = NumericUpDown_radius_nastroja.Value

        Dim VYSOKA_HRANA As Double = NumericUpDown_dlzka_hrany.Value
        Dim UHOL_HRANY As Double = NumericUpDown_uhol_hrany.Value
        Dim STRMA_STENA_NA_ZACIATKU As Boolean = CheckBox_strma_stena_na_zaciatku.Checked
        Dim ROVINNA_OBLAST_NA_SPODU As Boolean = CheckBox_rovinna_oblast_na_spodu.Checked

        Dim PRIDAVOK_XY As Double = NumericUpDown_pridavok_XY.Value
        Dim ZACIATOK_NABEHU As Integer = ComboBox_zaciatok_nabehu.SelectedIndex
        Dim PREDLZENIE_START As Double = NumericUpDown_predlz_zaciatok.Value
        Dim PREDLZENIE_KONIEC As Double = NumericUpDown_predlz_koniec.Value

        Dim PREJAZD_CEZ_UZATVORENIE As Double = NumericUpDown_prejazd_cez_uzatvorenie.Value
        Dim NAJAZD_NA_BEZPECNE_Z As Double = NumericUpDown_najazd_na_bezpecne_Z.Value
        Dim POSUV As Double = NumericUpDown_posuv.Value
        Dim PRISUV As Double = NumericUpDown_prisuv.Value
        Dim DLZKA_NABEHU As Double = NumericUpDown_nabeh.Value

        Dim STRATEGIA As Integer

        ' Uses the same index-to-strategy mapping as in OBNOV_INSTRUKCIU_RIADKOVAT_HRANU, so an
        ' unselected combo again gives 0.
        If ComboBox_strategia.SelectedIndex = 0 Then
            STRATEGIA = 1
        End If
        If ComboBox_strategia.SelectedIndex = 1 Then
            STRATEGIA = 2
        End If

        If ComboBox_strategia.SelectedIndex = 2 Then
            STRATEGIA = 3
        End If

        Dim STRANA_A As Boolean = False
        If RadioButton_strana_A.Checked = True Then
            STRANA_A = True
        Else
            STRANA_A = False
        End If
        Dim STRANA_B As Boolean = False
        If RadioButton_strana_B.Checked = True Then
            STRANA_B = True
        Else
            STRANA_B = False
        End If

        Dim ZVARIT_DO_PREDU As Boolean = False

        If STRANA_A = True And STRANA_B = False Then
            ZVARIT_DO_PREDU = True
        End If

        If STRANA_A = False And STRANA_B = True Then
            ZVARIT_DO_PREDU = False
        End If

        ' Only the pass height, start depth and step-down come from the form. CIELOVA_Z and
        ' Z_DO_ZABERU are zeroed, as in the refresh routine.
        Dim VYSKY_HLBKY As New Form1.VYSKY_HLBKY
        VYSKY_HLBKY.PREJAZD = NumericUpDown_prejazd.Value
        VYSKY_HLBKY.START_Z = NumericUpDown_start_hlbka.Value
        VYSKY_HLBKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value
        VYSKY_HLBKY.CIELOVA_Z = 0
        VYSKY_HLBKY.Z_DO_ZABERU = 0

        ' The arguments are in the same order as in OBNOV_INSTRUKCIU_RIADKOVAT_HRANU. Here the
        ' height variable is named VYSOKA_HRANA but carries the same edge-length control value.
        Return Form1.OPERACIA_RIADKOVAT_HRANU(PROFILY, ZVARIT_DO_PREDU, STRATEGIA, PRIEMER_NASTROJA, RADIUS_FREZY, VYSOKA_HRANA, UHOL_HRANY, _
                                                    STRMA_STENA_NA_ZACIATKU, ROVINNA_OBLAST_NA_SPODU, VYSKY_HLBKY, PRIDAVOK_XY, PREJAZD_CEZ_UZATVORENIE, ZACIATOK_NABEHU, _
                                                    PREDLZENIE_START, PREDLZENIE_KONIEC, DLZKA_NABEHU, NAJAZD_NA_BEZPECNE_Z, POSUV, PRISUV)
    End Function

End Class
