' Holds Form1's shared state for its secondary dialogs and the routines that open and reset them:
' translated caption strings, keyboard point-definition flags and helper geometry, DXF import
' state, and edge-rounding state. ZAVED_INSTRUKCIU_DEFINOVANIE_BODU_KLAVESNICOU clears the
' keyboard point state and records the panel click point. It then places and fills
' Form_coordinate_point_dialog from the PREKLAD_ strings, shows it, and returns focus to Panel1.
' ZRUS_INSTRUKCIU_DEFINOVANIE_BODU_KLAVESNICOU closes that dialog and clears the same fields, so
' the two reset lists must stay in step. The PREKLAD_ strings must be assigned before any dialog
' is opened, because they are copied straight into captions and combo items.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    'premenne na preklad

    '///////////////////////////FORM POHLAD
    Public PREKLAD_NOVY_POHLAD As String
    ''' <summary>
    ''' The NOVY_POHLAD strings are not read in this file; Form_NOVY_POHLAD.PREKLAD_NOVY_POHLAD
    ''' applies the translation for that dialog.
    ''' </summary>
    Public PREKLAD_NOVY_POHLAD_BUTTON_POTVRDIT As String
    Public PREKLAD_NOVY_POHLAD_BUTTON_ZRUSIT As String
    Public PREKLAD_NOVY_POHLAD_LABEL_NAZOV As String
    Public PREKLAD_NOVY_POHLAD_MSG_UZ_EXISTUJE As String
    Public PREKLAD_NOVY_POHLAD_TEXT_BOX_DEFAULT_STRING As String

    '//////////////////////////FORMULAR IMPORT DXF
    Public PREKLAD_DXF_IMPORT As String
    Public PREKLAD_DXF_IMPORT_BUTTON_OK As String
    Public PREKLAD_DXF_IMPORT_BUTTON_OTVORIT_DXF_SUBOR As String
    Public PREKLAD_DXF_IMPORT_BUTTON_ZRUSIT As String
    Public PREKLAD_DXF_IMPORT_GRAFIKA_TEXT_NIEJE_SUBOR_DXF As String
    Public PREKLAD_DXF_IMPORT_GRAFIKA_TEXT_NIEJE_ZIADNA_GEOMETRIA As String
    Public PREKLAD_DXF_IMPORT_LABEL_NAZOV_GEOMETRIE As String
    Public PREKLAD_DXF_IMPORT_MSG_TEXT As String
    Public PREKLAD_DXF_IMPORT_TEXTBOX_GEOMETRIA_NAZOV As String

    '/////////////////////////FORMULAR DEFINICIA BODU POMOCOU PARAMETROV
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_FORM_TEXT As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_LABEL_UHOL As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_LABEL_DLZKA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_BUTTON_OK As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_BUTTON_ZRUSIT As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_BUTTON_DEFINOVAT_REFERENCNY_BOD As String

    ''' <summary>
    ''' These twelve strings fill ComboBox1 in exactly this declaration order (ABSOLUTNE,
    ''' INKREMENTALNE, then NUL_BODOM, four each), and the dialog's FUNKCIA is restored as an index
    ''' into that list, so reordering them changes which entry a stored index selects.
    ''' </summary>
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_XY As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_X_ALFA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_Y_ALFA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_ABS_ALFA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_XY As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_X_ALFA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_Y_ALFA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_ABS_ALFA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_XY As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_X_ALFA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_Y_ALFA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_ABS_ALFA As String
    Public PREKLAD_DEFINICIA_BODU_PARAMETRAMI_LABEL_NULOVY_BOD As String


    ' toto je formular ktory sluzi na import udajov z dxf suboru
    Public FORMULAR_IMPORT_DXF As Boolean  ' definuje ci je zobrazeny formular pre import dxf udajov
    Public FORMULAR_IMPORT_DXF_ZOBRAZENY As Boolean ' definuje to, ze editor je v tom stave, ze je zobrazeny servis na definovanie bodu suradnicami, je v stave vyckavania
    ''' <summary>
    ''' Emptied to zero length each time ZAVED_INSTRUKCIU_IMPORT_DXF opens the import dialog, so
    ''' data from an earlier import is discarded.
    ''' </summary>
    Public FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT() As DXF_IMPORT
    Public FORMULAR_IMPORT_DXF_VSETKO_PRIPRAVENE As Boolean ' hovori o tom, ze user odklikol vsetko okrem vstupneho a vystupneho bodu a ze je pripraveny pre vykreslenie formularu na definovanie absolutneho bodu



    'Zaoblenie hrany
    Public ZAOBLENIE_HRANY_UDALOST As ZAOBLI_HRANU_PS     'toto je dynamicka premmenne instancia ktora obsahuje data do vnutra formularu


    'na  formulari zaoblit hranu su predane parametre o trvani a o circle o klipe obsahuju sa data v tejto premennej
    ' zaoblenie hrany
    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU As Boolean

    ''' <summary>
    ''' Every FORMULAR_DEFINICA_BODU field from here down is cleared both when the keyboard point
    ''' dialog opens and when it is cancelled; a new field needs adding to both reset blocks.
    ''' </summary>
    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU_FORMULAR_ZOBRAZENY As Boolean

    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU_RETAZEC_VSTUPU As String

    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE As Boolean

    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD As B
    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY As Boolean


    ''' <summary>
    ''' Set when the dialog opens: the grid-snapped panel position when GRID_LOCKING is on, the raw
    ''' panel position otherwise.
    ''' </summary>
    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA As B
    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY As Boolean

    ''' <summary>
    ''' Filled from the grid-snapped position in both GRID_LOCKING cases, unlike BOD_KLIKNUTIA.
    ''' </summary>
    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA As B
    Public FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA_DEFINOVANY As Boolean


    ''' <summary>
    ''' Helper geometry that starts as Nothing on every open and cancel; KOTA_UHLA_LEGITIMITA starts
    ''' False alongside it.
    ''' </summary>
    Public FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS As USECKA
    Public FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS As USECKA
    Public FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS As USECKA
    Public FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS As USECKA

    Public FORMULAR_DEFINICA_BODU_X_LINE As USECKA
    Public FORMULAR_DEFINICA_BODU_Y_LINE As USECKA
    Public FORMULAR_DEFINICA_BODU_ABS_LINE As USECKA
    Public FORMULAR_DEFINICA_BODU_KOTA_UHLA As KRUH
    Public FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA As Boolean
    Public FORMULAR_DEFINICA_BODU_DEFINICIA_POCIATKU As Boolean

    'globalny dat typ ktory obsahuje vsetky udaje prenasane z panela

    'globalne premenne pre vytvorene pohlady, rozoznavajme pohlad 1 a ez x-y
    'nech sa tato premmenne na vsetkych formularoch vyskytuje spolu s NULOVY_BOD

    Public IKONA_RADIUS_TWO_LINES_OFF As Bitmap
    ''' <summary>
    ''' The OFF bitmap is put back on Panel_RADIUS_TWO_LINES when edge rounding is cancelled.
    ''' </summary>
    Public IKONA_RADIUS_TWO_LINES_ON As Bitmap

    ''' <summary>
    ''' Starts keyboard point entry: clears all prior state, records the click point, fills and
    ''' places the coordinate dialog, shows it without blocking, then hands keyboard focus back to
    ''' Panel1 and refreshes the dialog's preview. X_OR_Y is only passed through to the dialog.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_DEFINOVANIE_BODU_KLAVESNICOU(ByVal X_OR_Y As Boolean)
        Dim NOVY_BOD As B
        FORMULAR_DEFINICA_BODU_KLAVESNICOU = True
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_FORMULAR_ZOBRAZENY = True
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = Nothing
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = False
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = Nothing
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = False
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE = False
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_RETAZEC_VSTUPU = ""
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA = Nothing
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA_DEFINOVANY = False
        FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = Nothing
        FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = Nothing
        FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = Nothing
        FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = Nothing
        FORMULAR_DEFINICA_BODU_X_LINE = Nothing
        FORMULAR_DEFINICA_BODU_Y_LINE = Nothing
        FORMULAR_DEFINICA_BODU_ABS_LINE = Nothing
        FORMULAR_DEFINICA_BODU_KOTA_UHLA = Nothing
        FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
        FORMULAR_DEFINICA_BODU_DEFINICIA_POCIATKU = False
        ' ReDim to an upper bound of -1 leaves ZNACKA_BODU as a zero-length array, dropping
        ' markers from any earlier entry.
        ReDim Preserve ZNACKA_BODU(-1)
        NOVY_BOD.Popis = "Nový bod"
        NOVY_BOD.X = 0
        NOVY_BOD.Y = 0

        ' The two If blocks test opposite conditions, so exactly one runs. Either way the backup
        ' point is the grid position and is marked defined.
        If GRID_LOCKING Then
            FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = SKUTOCNY_YX_Z_PANELU_GRID
            FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA = SKUTOCNY_YX_Z_PANELU_GRID
            FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA_DEFINOVANY = True
        End If
        If Not GRID_LOCKING Then
            FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = SKUTOCNY_YX_Z_PANELU
            FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA = SKUTOCNY_YX_Z_PANELU_GRID
            FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA_DEFINOVANY = True
        End If
        ' The click point is marked defined unconditionally, after one of the two branches has
        ' assigned it.
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = True

        Dim POZICIA As New Point
        ' The dialog opens 50 px right of the mouse position offset by Panel1's location. Example:
        ' panel at (10,40) and mouse at (300,200) give (360,240).
        POZICIA.X = CInt(Panel1.Location.X + MYS.X + 50)
        POZICIA.Y = CInt(Panel1.Location.Y + MYS.Y)
        ' Location is set before Show so the dialog appears beside the cursor rather than at its
        ' default place.
        My.Forms.Form_coordinate_point_dialog.Location = POZICIA
        My.Forms.Form_coordinate_point_dialog.X_OR_Y = X_OR_Y

        ' The combo boxes are rebuilt only while KRESLENIE_BODU is set; otherwise they keep
        ' whatever items and selection the dialog already holds.
        If KRESLENIE_BODU Then
            FORMULAR_DEFINICA_BODU_KLAVESNICOU_RETAZEC_VSTUPU = "KRESLENIE_BODU"
            My.Forms.Form_coordinate_point_dialog.ComboBox1.Items.Clear()
            ' Upper bound 11 gives twelve slots, one per COMBO_BOX string. Each slot must be
            ' non-Nothing, since ComboBox.Items.Add throws ArgumentNullException for Nothing.
            Dim POLOZKY(11) As String
            POLOZKY(0) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_XY
            POLOZKY(1) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_X_ALFA
            POLOZKY(2) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_Y_ALFA
            POLOZKY(3) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_ABSOLUTNE_ABS_ALFA
            POLOZKY(4) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_XY
            POLOZKY(5) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_X_ALFA
            POLOZKY(6) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_Y_ALFA
            POLOZKY(7) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_INKREMENTALNE_ABS_ALFA
            POLOZKY(8) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_XY
            POLOZKY(9) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_X_ALFA
            POLOZKY(10) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_Y_ALFA
            POLOZKY(11) = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_COMBO_BOX_NUL_BODOM_ABS_ALFA
            My.Forms.Form_coordinate_point_dialog.ComboBox1.Items.Clear()
            For I As Integer = 0 To POLOZKY.Length - 1
                My.Forms.Form_coordinate_point_dialog.ComboBox1.Items.Add(POLOZKY(I))
            Next

            ' Starts as a zero-length array and grows by one per zero point, so with no zero
            ' points ComboBox_nul_bod ends up empty. For example, two zero points give a
            ' two-element name array in NULOVY_BOD order.
            Dim NAZVY_NULOVYCH_BODOV() As String = New String(-1) {}
            For J As Integer = 0 To NULOVY_BOD.Length - 1
                ReDim Preserve NAZVY_NULOVYCH_BODOV(NAZVY_NULOVYCH_BODOV.Length - 1 + 1)
                NAZVY_NULOVYCH_BODOV(NAZVY_NULOVYCH_BODOV.Length - 1) = NULOVY_BOD(J).NAZOV
            Next

            My.Forms.Form_coordinate_point_dialog.ComboBox_nul_bod.Items.Clear()
            For K As Integer = 0 To NAZVY_NULOVYCH_BODOV.Length - 1
                My.Forms.Form_coordinate_point_dialog.ComboBox_nul_bod.Items.Add(NAZVY_NULOVYCH_BODOV(K))
            Next

            ' FUNKCIA of -1 selects the first mode. Any other value restores the earlier choice
            ' and must be 0 to 11, or SelectedIndex throws ArgumentOutOfRangeException.
            If My.Forms.Form_coordinate_point_dialog.FUNKCIA = -1 Then
                My.Forms.Form_coordinate_point_dialog.ComboBox1.SelectedIndex = 0
            Else
                My.Forms.Form_coordinate_point_dialog.ComboBox1.SelectedIndex = My.Forms.Form_coordinate_point_dialog.FUNKCIA
            End If

            ' NP_INDEX selects the zero point in ComboBox_nul_bod. A stored -1 falls back to item
            ' 0, or to no selection when there are no zero points. Any other value must lie within
            ' the zero-point list, or SelectedIndex throws ArgumentOutOfRangeException.
            If My.Forms.Form_coordinate_point_dialog.NP_INDEX = -1 Then
                My.Forms.Form_coordinate_point_dialog.ComboBox_nul_bod.SelectedIndex = Math.Min(0, My.Forms.Form_coordinate_point_dialog.ComboBox_nul_bod.Items.Count - 1)
            Else
                My.Forms.Form_coordinate_point_dialog.ComboBox_nul_bod.SelectedIndex = My.Forms.Form_coordinate_point_dialog.NP_INDEX
            End If
        End If

        ' Both inputs restart at zero on every open. Assigning Value throws
        ' ArgumentOutOfRangeException if 0 lies outside the control's Minimum to Maximum range.
        My.Forms.Form_coordinate_point_dialog.NumericUpDown_x_value.Value = 0D
        My.Forms.Form_coordinate_point_dialog.NumericUpDown_y_value.Value = 0D
        ' Marked True only after the combo boxes and numeric fields hold their starting values.
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE = True
        My.Forms.Form_coordinate_point_dialog.Text = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_FORM_TEXT
        My.Forms.Form_coordinate_point_dialog.Label_dlzka.Text = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_LABEL_DLZKA
        My.Forms.Form_coordinate_point_dialog.Label_uhol.Text = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_LABEL_UHOL
        My.Forms.Form_coordinate_point_dialog.Label_nul_bod.Text = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_LABEL_NULOVY_BOD
        My.Forms.Form_coordinate_point_dialog.Button_definuj_bod.Text = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_BUTTON_DEFINOVAT_REFERENCNY_BOD
        My.Forms.Form_coordinate_point_dialog.Button_zrusit.Text = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_BUTTON_ZRUSIT
        My.Forms.Form_coordinate_point_dialog.Button_ok.Text = PREKLAD_DEFINICIA_BODU_PARAMETRAMI_BUTTON_OK
        ' Show is non-modal, so this method continues at once and the main form stays usable while
        ' the dialog is open.
        My.Forms.Form_coordinate_point_dialog.Show()

        ' TabStop is forced on only around the Focus call and then restored, so Panel1's tab
        ' behaviour is unchanged while focus moves back to it from the newly shown dialog.
        Dim ZALOHA_TABSTOP As Boolean = Panel1.TabStop
        Panel1.TabStop = True
        Panel1.Focus()
        Panel1.TabStop = ZALOHA_TABSTOP
        ' Called last, once the click point, combo selections and zeroed values are all in place.
        My.Forms.Form_coordinate_point_dialog.AKTUALIZUJ_NAHLAD_BOD()
    End Sub

    ''' <summary>
    ''' Opens the new-view dialog with a proposed name, translated captions, and a position offset
    ''' 200 px right and 250 px down from Form1's own location.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_NOVY_POHLAD()
        FORMULAR_POHLAD = True
        FORMULAR_POHLAD_FORMULAR_ZOBRAZENY = True
        ' The proposal is derived from the Popis of the last entry in POHLAD. POHLAD must hold at
        ' least one view, or index Length-1 = -1 throws IndexOutOfRangeException.
        Dim NAZOV As String = NOVY_NAZOV_POHLADU(POHLAD(POHLAD.Length - 1).Popis)
        My.Forms.Form_NOVY_POHLAD.PREKLAD_NOVY_POHLAD()
        My.Forms.Form_NOVY_POHLAD.TextBox_nazov.Text = NAZOV
        Dim POZICIA As New Point
        POZICIA.X = Location.X + 200
        POZICIA.Y = Location.Y + 250
        My.Forms.Form_NOVY_POHLAD.Location = POZICIA
        My.Forms.Form_NOVY_POHLAD.Show()
    End Sub

    ''' <summary>
    ''' Opens the DXF import dialog, marked shown but not yet ready, with any earlier imported data
    ''' cleared. It is placed 200 px right and 250 px down from Form1, and translated before it is
    ''' shown.
    ''' </summary>
    Public Sub ZAVED_INSTRUKCIU_IMPORT_DXF()
        FORMULAR_IMPORT_DXF = True
        FORMULAR_IMPORT_DXF_ZOBRAZENY = True
        FORMULAR_IMPORT_DXF_VSETKO_PRIPRAVENE = False
        ReDim Preserve FORMULAR_IMPORT_DXF_IMPORTED_DATA_FOR_VIEW_PORT(-1)
        Dim POZICIA As New Point
        POZICIA.X = Location.X + 200
        POZICIA.Y = Location.Y + 250
        My.Forms.Form_dxf_import.Location = POZICIA
        My.Forms.Form_dxf_import.PREKLAD_DXF_IMPORT()
        My.Forms.Form_dxf_import.Show()
    End Sub

    ''' <summary>
    ''' Closes the coordinate dialog only if an instance is open. Referring to
    ''' My.Forms.Form_coordinate_point_dialog otherwise would create a new default instance just to
    ''' close it.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_DEFINOVANIE_BODU_KLAVESNICOU()
        If Application.OpenForms.OfType(Of Form_coordinate_point_dialog).Any Then
            My.Forms.Form_coordinate_point_dialog.Close()
        End If
        ' This block mirrors the reset at the top of
        ' ZAVED_INSTRUKCIU_DEFINOVANIE_BODU_KLAVESNICOU, but turns the mode and shown flags off
        ' instead of on. It does not clear ZNACKA_BODU.
        FORMULAR_DEFINICA_BODU_KLAVESNICOU = False
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_FORMULAR_ZOBRAZENY = False
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA = Nothing
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_DEFINOVANY = False
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD = Nothing
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_DEFINOVANY = False
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_DATA_DOSADENE = False
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_RETAZEC_VSTUPU = ""
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA = Nothing
        FORMULAR_DEFINICA_BODU_KLAVESNICOU_BOD_KLIKNUTIA_ZALOHA_DEFINOVANY = False
        FORMULAR_DEFINICA_BODU_X_PLUS_PLANE_AXIS = Nothing
        FORMULAR_DEFINICA_BODU_X_MINUS_PLANE_AXIS = Nothing
        FORMULAR_DEFINICA_BODU_Y_PLUS_PLANE_AXIS = Nothing
        FORMULAR_DEFINICA_BODU_Y_MINUS_PLANE_AXIS = Nothing
        FORMULAR_DEFINICA_BODU_X_LINE = Nothing
        FORMULAR_DEFINICA_BODU_Y_LINE = Nothing
        FORMULAR_DEFINICA_BODU_ABS_LINE = Nothing
        FORMULAR_DEFINICA_BODU_KOTA_UHLA = Nothing
        FORMULAR_DEFINICA_BODU_KOTA_UHLA_LEGITIMITA = False
        FORMULAR_DEFINICA_BODU_DEFINICIA_POCIATKU = False
    End Sub

    ''' <summary>
    ''' Cancels edge rounding: closes its dialog if open, turns the mode off, restores the OFF icon
    ''' and returns ZAOBLENIE_HRANY_UDALOST to its starting state.
    ''' </summary>
    Public Sub ZRUS_INSTRUKCIU_ZAOBLENIE_DVOCH_PRIAMOK()
        If Application.OpenForms.OfType(Of Form_zaobli_hranu).Any Then
            My.Forms.Form_zaobli_hranu.Close()
        End If
        ZAOBLENIE_HRANY = False
        Panel_RADIUS_TWO_LINES.BackgroundImage = IKONA_RADIUS_TWO_LINES_OFF
        ' FAZA -1, Nothing points, REALNE False and VELKOST 0 form the cleared state, so a later
        ' rounding starts with no inputs, outputs or size carried over.
        ZAOBLENIE_HRANY_UDALOST.FAZA = -1
        ZAOBLENIE_HRANY_UDALOST.P1_VSTUP = Nothing
        ZAOBLENIE_HRANY_UDALOST.P2_VSTUP = Nothing
        ZAOBLENIE_HRANY_UDALOST.P1_VYSTUP = Nothing
        ZAOBLENIE_HRANY_UDALOST.P2_VYSTUP = Nothing
        ZAOBLENIE_HRANY_UDALOST.C_VYSTUP = Nothing
        ZAOBLENIE_HRANY_UDALOST.REALNE = False
        ZAOBLENIE_HRANY_UDALOST.VELKOST = 0
    End Sub

End Class
