' Opens one of two tool-entry dialogs when the user double-clicks the matching panel, unless the
' guard procedure reports that an operation is already open. Each handler places the dialog at an
' offset from this form and sets three shared flags on Form1 (open, shown, and editing set to
' False). It then refills the dialog's two combo boxes with translated items, sets the help image
' and calls the matching PREKLAD routine. That routine writes all captions and, only when the
' editing flag is False, the default name.
Option Strict Off

Imports Microsoft.Win32

Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns early, leaving the dialog and the Form1 flags untouched, when the guard reports an
    ''' open operation.
    ''' </summary>
    Private Sub Panel_nastroj_T_fr_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_T_fr.DoubleClick
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
        Dim posun As Point
        ' Places the dialog's corner 200 px right of and 150 px below this form's corner, e.g. a
        ' form at (100, 50) gives (300, 200).
        posun.X = Me.Location.X + 200
        posun.Y = Me.Location.Y + 150
        Form_NASTROJ_FR_T.Location = posun
        ' Sets the editing flag to False so that the later PREKLAD call treats this as a new tool
        ' and writes the default name.
        Form1.FORMULAR_NASTROJ_FR_T = True
        Form1.FORMULAR_NASTROJ_FR_T_ZOBRAZENY = True
        Form1.FORMULAR_NASTROJ_FR_T_UPRAVA = False

        ' Clearing first keeps repeated openings from stacking duplicate items.
        Form_NASTROJ_FR_T.ComboBox_OTACANIE_VRETENA.Items.Clear()
        Form_NASTROJ_FR_T.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOPREDU)
        Form_NASTROJ_FR_T.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOZADU)
        Form_NASTROJ_FR_T.ComboBox_CHLADENIE.Items.Clear()
        Form_NASTROJ_FR_T.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_ZIADNE)
        Form_NASTROJ_FR_T.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VODA)
        Form_NASTROJ_FR_T.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VZDUCH)
        Form_NASTROJ_FR_T.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VNUTORNE)
        ' SelectedIndex is set only after the items exist, because setting an index on an empty
        ' list throws ArgumentOutOfRangeException. Index 0 selects the first item added to each
        ' combo box.
        Form_NASTROJ_FR_T.ComboBox_OTACANIE_VRETENA.SelectedIndex = 0
        Form_NASTROJ_FR_T.ComboBox_CHLADENIE.SelectedIndex = 0

        Form_NASTROJ_FR_T.Panel_NAPOVEDA.BackgroundImage = Form1.NAPOVEDA_FR_T
        ' Must run after the editing flag is set above, since that flag decides whether the name
        ' box is overwritten.
        PREKLAD_NASTROJ_FREZA_T()
        Form_NASTROJ_FR_T.Show()
    End Sub

    Public Sub PREKLAD_NASTROJ_FREZA_T()
        Form_NASTROJ_FR_T.Text = Form1.PREKLAD_NASTROJ_FREZA_T
        Form_NASTROJ_FR_T.Label_popis.Text = Form1.PREKLAD_NASTROJ_FREZA_T_LABEL_NAZOV
        Form_NASTROJ_FR_T.Label_pozicia.Text = Form1.PREKLAD_NASTROJ_FREZA_T_LABEL_POZICIA
        Form_NASTROJ_FR_T.Label_priemer.Text = Form1.PREKLAD_NASTROJ_FREZA_T_LABEL_PRIEMER
        Form_NASTROJ_FR_T.Label_priemer_stopky.Text = Form1.PREKLAD_NASTROJ_FREZA_T_LABEL_PRIEMER_STOPKY
        Form_NASTROJ_FR_T.Label_dlzka_ostria.Text = Form1.PREKLAD_NASTROJ_FREZA_T_LABEL_DLZKA_OSTRIA
        Form_NASTROJ_FR_T.Label_zmysel_vretena.Text = Form1.PREKLAD_NASTROJ_FREZA_T_LABEL_SMER_VRETENA
        Form_NASTROJ_FR_T.Label_chladenie.Text = Form1.PREKLAD_NASTROJ_FREZA_T_LABEL_CHLADENIE
        Form_NASTROJ_FR_T.Button_ok.Text = Form1.PREKLAD_NASTROJ_FREZA_T_BUTTON_OK
        Form_NASTROJ_FR_T.Button_zrusit.Text = Form1.PREKLAD_NASTROJ_FREZA_T_BUTTON_CANCEL
        ' When the editing flag is True, the captions are refreshed but the name already in the
        ' box is kept.
        If Form1.FORMULAR_NASTROJ_FR_T_UPRAVA = True Then Exit Sub
        Form_NASTROJ_FR_T.TextBox_popis.Text = Form1.PREKLAD_NASTROJ_FREZA_T_TEXT_BOX_DEFAULT_NAZOV
    End Sub

    ''' <summary>
    ''' Same sequence as the other panel handler, but for the second dialog and with a different
    ''' default for the second combo box.
    ''' </summary>
    Private Sub Panel_nastroj_FR_ZAV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_nastroj_FR_ZAV.DoubleClick
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then Exit Sub
        Dim posun As Point
        posun.X = Me.Location.X + 200
        posun.Y = Me.Location.Y + 150
        Form_NASTROJ_FR_ZAV.Location = posun
        Form1.FORMULAR_NASTROJ_FR_ZAV = True
        Form1.FORMULAR_NASTROJ_FR_ZAV_ZOBRAZENY = True
        Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA = False

        Form_NASTROJ_FR_ZAV.ComboBox_OTACANIE_VRETENA.Items.Clear()
        Form_NASTROJ_FR_ZAV.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOPREDU)
        Form_NASTROJ_FR_ZAV.ComboBox_OTACANIE_VRETENA.Items.Add(Form1.PREKLAD_SMER_VRETENA_DOZADU)
        Form_NASTROJ_FR_ZAV.ComboBox_CHLADENIE.Items.Clear()
        Form_NASTROJ_FR_ZAV.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_ZIADNE)
        Form_NASTROJ_FR_ZAV.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VODA)
        Form_NASTROJ_FR_ZAV.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VZDUCH)
        Form_NASTROJ_FR_ZAV.ComboBox_CHLADENIE.Items.Add(Form1.PREKLAD_CHLADENIE_VNUTORNE)
        Form_NASTROJ_FR_ZAV.ComboBox_OTACANIE_VRETENA.SelectedIndex = 0
        ' Index 2 selects the third item added, PREKLAD_CHLADENIE_VZDUCH, whereas the other dialog
        ' starts on the first item.
        Form_NASTROJ_FR_ZAV.ComboBox_CHLADENIE.SelectedIndex = 2

        Form_NASTROJ_FR_ZAV.Panel_NAPOVEDA.BackgroundImage = Form1.NAPOVEDA_FR_ZAV
        PREKLAD_NASTROJ_FREZA_ZAV()
        Form_NASTROJ_FR_ZAV.Show()
    End Sub

    ''' <summary>
    ''' Mirrors PREKLAD_NASTROJ_FREZA_T, but this dialog has a Label_pocet_stupani caption where the
    ''' other has Label_dlzka_ostria.
    ''' </summary>
    Public Sub PREKLAD_NASTROJ_FREZA_ZAV()
        Form_NASTROJ_FR_ZAV.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV
        Form_NASTROJ_FR_ZAV.Label_popis.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_LABEL_NAZOV
        Form_NASTROJ_FR_ZAV.Label_pozicia.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_LABEL_POZICIA
        Form_NASTROJ_FR_ZAV.Label_priemer.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_LABEL_PRIEMER
        Form_NASTROJ_FR_ZAV.Label_priemer_stopky.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_LABEL_PRIEMER_STOPKY
        Form_NASTROJ_FR_ZAV.Label_pocet_stupani.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_LABEL_POCET_STUPANI_PALTKU
        Form_NASTROJ_FR_ZAV.Label_zmysel_otacania.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_LABEL_SMER_VRETENA
        Form_NASTROJ_FR_ZAV.Label_chladenie.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_LABEL_CHLADENIE
        Form_NASTROJ_FR_ZAV.Button_ok.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_BUTTON_OK
        Form_NASTROJ_FR_ZAV.Button_zrusit.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_BUTTON_CANCEL
        ' The editing flag keeps an existing name, as in the other routine.
        If Form1.FORMULAR_NASTROJ_FR_ZAV_UPRAVA = True Then Exit Sub
        Form_NASTROJ_FR_ZAV.TextBox_popis.Text = Form1.PREKLAD_NASTROJ_FREZA_ZAV_TEXT_BOX_DEFAULT_NAZOV
    End Sub

End Class
