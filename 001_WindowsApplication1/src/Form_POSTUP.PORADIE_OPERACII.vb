' Fills the captions of the controls on Form_OPERACIE_NAVRTAT, Form_OPERACIE_FR_ZAVIT and
' Form_OPERACIE_FREZOVAT_ROVINU with strings kept as fields on Form1. It also moves the selected
' operation one place up or down in the operation array of the sequence chosen in ComboBox_POSTUP.
' After each move it asks Form1.OBNOV_LISTBOX_POSTUP to rebuild ListBox_POSTUP and then reselects
' the moved item. The remaining handlers keep the arrow, delete and copy buttons flat and
' borderless as the mouse enters or leaves the form or a button.
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets every caption on Form_OPERACIE_NAVRTAT from Form1. The operation-name textbox is
    ''' handled last and only under a condition.
    ''' </summary>
    Sub PREKLAD_OPERACIA_NAVRTAT()
        Form_OPERACIE_NAVRTAT.Text = Form1.PREKLAD_OPERACIA_NAVRTAT
        Form_OPERACIE_NAVRTAT.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_NAVRTAT.Label_prejazd.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_LABEL_ROVINA_PREJAZDU
        Form_OPERACIE_NAVRTAT.Label_nabeh.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_LABEL_ROVINA_REFERENCNA
        Form_OPERACIE_NAVRTAT.Label_startovacia_rovina.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_LABEL_ROVINA_STARTOVACIA
        Form_OPERACIE_NAVRTAT.Label_cielova_hlbka.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_LABEL_CIELOVA_HLBKA
        Form_OPERACIE_NAVRTAT.CheckBox_casova_vydrz.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_CHECKBOX_S_CAS_VYDROV_NA_DNE
        Form_OPERACIE_NAVRTAT.Label_otacky.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_LABEL_OTACKY
        Form_OPERACIE_NAVRTAT.Label_posuv.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_LABEL_POSUV
        Form_OPERACIE_NAVRTAT.GroupBox_navratova_rovina.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_GROUP_BOX_NAVRATOVA_ROVINA
        Form_OPERACIE_NAVRTAT.RadioButton_navrat_na_prejazd.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_RADIOBUTTON_PREJAZD_V_ROVINE_PREJAZDU
        Form_OPERACIE_NAVRTAT.RadioButton_navrat_na_nabeh.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_RADIOBUTTON_PREJAZD_V_ROVINE_REFERENCNEJ
        Form_OPERACIE_NAVRTAT.Label_otvory.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_LABEL_OTVORY
        Form_OPERACIE_NAVRTAT.Button_zrusit.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_BUTTON_ZRUSIT
        Form_OPERACIE_NAVRTAT.Button_ok.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_BUTTON_OK
        ' When Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA is True, the method stops here
        ' and TextBox_nazov_operacie keeps the text it already holds instead of getting the
        ' default from Form1. The captions above are set in both cases, which is why this check
        ' comes after them.
        If Form1.FORMULAR_OPERACIA_VRTANIE_NAVRTAVANIE_UPRAVA = True Then Exit Sub
        Form_OPERACIE_NAVRTAT.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_NAVRTAT_TEXTBOX_NAZOV_OPERACIE
    End Sub

    ''' <summary>
    ''' Unlike the other two caption methods, this one has no flag check and sets no textbox, so
    ''' calling it never changes the operation name field on Form_OPERACIE_FR_ZAVIT.
    ''' </summary>
    Sub PREKLAD_OPERACIA_FREZOVAT_ZAVIT()

        Form_OPERACIE_FR_ZAVIT.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT
        ' Only TabPage1, TabPage2 and TabPage4 get captions here; any other tab on that form keeps
        ' its designer text.
        Form_OPERACIE_FR_ZAVIT.TabPage1.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_TAB_CONTROL_HLAVNE
        Form_OPERACIE_FR_ZAVIT.TabPage2.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_TAB_CONTROL_VYSKY_HLBKY
        Form_OPERACIE_FR_ZAVIT.TabPage4.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_TAB_CONTROL_OTACKY_POSUV
        Form_OPERACIE_FR_ZAVIT.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_FR_ZAVIT.Label_velky_priemer_zavitu.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_VELKY_PRIEMER_ZAV
        Form_OPERACIE_FR_ZAVIT.Label_maly_priemer_zavitu.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_MALY_PRIEMER_ZAV
        Form_OPERACIE_FR_ZAVIT.Label_stupanie_zavitu.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_STUPANIE_ZAV
        Form_OPERACIE_FR_ZAVIT.Label_priemer_nastroja.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_PRIEMER_NASTROJA
        Form_OPERACIE_FR_ZAVIT.Label_pocet_stupani_na_platku.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_POCET_STUPANI
        Form_OPERACIE_FR_ZAVIT.Label_register_korekcie.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_REGISTER_KOREKCIE
        Form_OPERACIE_FR_ZAVIT.Label_prejazd.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_PREJAZD
        Form_OPERACIE_FR_ZAVIT.Label_start_z.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_START_Z
        Form_OPERACIE_FR_ZAVIT.Label_ciel_z.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_CIEL_Z
        Form_OPERACIE_FR_ZAVIT.Label_startovaci_uhol.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_STARTOVACI_UHOL
        Form_OPERACIE_FR_ZAVIT.Label_nabeh_xy.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_NABEH_XY
        Form_OPERACIE_FR_ZAVIT.Label_otacky.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_OTACKY
        Form_OPERACIE_FR_ZAVIT.Label_posuv.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_POSUV
        Form_OPERACIE_FR_ZAVIT.Label_posuv_zarezania.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_POSUV_ZAREZANIA
        Form_OPERACIE_FR_ZAVIT.Label_posuv_z_na_dalsi_zaber.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_LABEL_POSUV_PREJAZDU
        Form_OPERACIE_FR_ZAVIT.GroupBox_typ.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_GROUPBOX_VNUTORNY_VONKAJSI
        Form_OPERACIE_FR_ZAVIT.GroupBox_orientacia.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_GROUPBOX_PRAVY_LAVY
        Form_OPERACIE_FR_ZAVIT.RadioButton_vnutorny.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_RADIOBUTTON_VNUTORNY
        Form_OPERACIE_FR_ZAVIT.RadioButton_vonkajsi.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_RADIOBUTTON_VONKAJSI
        Form_OPERACIE_FR_ZAVIT.RadioButton_pravy.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_RADIOBUTTON_PRAVY
        Form_OPERACIE_FR_ZAVIT.RadioButton_lavy.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_RADIOBUTTON_LAVY
        Form_OPERACIE_FR_ZAVIT.CheckBox_s_korekciou.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_CHECKBOX_S_KOREKCIOU
        Form_OPERACIE_FR_ZAVIT.CheckBox_zacat_zo_spodu.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_CHECKBOX_ZACAT_ZOSPODU
        Form_OPERACIE_FR_ZAVIT.Button_ZRUSIT.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_BUTTON_ZRUSIT
        Form_OPERACIE_FR_ZAVIT.Button_OK.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ZAVIT_BUTTON_OK
    End Sub

    ''' <summary>
    ''' Follows the same pattern as PREKLAD_OPERACIA_NAVRTAT: all captions first, including the
    ''' three tab pages and the profile add and delete buttons, then the name textbox under a flag.
    ''' </summary>
    Sub PREKLAD_OPERACIA_FREZOVAT_ROVINU()
        Form_OPERACIE_FREZOVAT_ROVINU.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU
        Form_OPERACIE_FREZOVAT_ROVINU.Label_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_NAZOV_OPERACIE
        Form_OPERACIE_FREZOVAT_ROVINU.Label_profily.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PROFILY
        Form_OPERACIE_FREZOVAT_ROVINU.Label_priemer_nastroja.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PRIEMER_NASTROJA
        Form_OPERACIE_FREZOVAT_ROVINU.Label_otacky.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_OTACKY
        Form_OPERACIE_FREZOVAT_ROVINU.Label_posuv.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_POSUV
        Form_OPERACIE_FREZOVAT_ROVINU.Label_prisuv.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PRISUV
        Form_OPERACIE_FREZOVAT_ROVINU.Label_prejazdova_rovina.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROVINA_PREJAZDU
        Form_OPERACIE_FREZOVAT_ROVINU.Label_startovacia_rovina.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROVINA_STARTOVACIA
        Form_OPERACIE_FREZOVAT_ROVINU.Label_cielova_hlbka.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROVINA_CIELOVA
        Form_OPERACIE_FREZOVAT_ROVINU.Label_hlbka_zaberu.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_HLBKA_ZABERU
        Form_OPERACIE_FREZOVAT_ROVINU.Label_nabeh_z_do_zaberu.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROVINA_BEZPECNE_ZAREZANIE
        Form_OPERACIE_FREZOVAT_ROVINU.Label_uhol_riadkov.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_UHOL_RIADKOV
        Form_OPERACIE_FREZOVAT_ROVINU.Label_rozstec_riadkov.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_ROZSTUP_RIADKOV
        Form_OPERACIE_FREZOVAT_ROVINU.Label_nabeh.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PREDLZENIE_NA_ZACIATKU
        Form_OPERACIE_FREZOVAT_ROVINU.Label_vybeh.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_PREDLZENIE_NA_KONCI
        Form_OPERACIE_FREZOVAT_ROVINU.Label_kratky_prejazd.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_LABEL_KRATKY_PREJAZD
        Form_OPERACIE_FREZOVAT_ROVINU.CheckBox_optimalne.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_CHECKBOX_OPTIMALNE
        Form_OPERACIE_FREZOVAT_ROVINU.CheckBox_zony.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_CHECKBOX_UCELIT_NA_ZONY
        Form_OPERACIE_FREZOVAT_ROVINU.CheckBox_napojenie_plynulo.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_CHECKBOX_NAPOJIT_PLYNULO
        Form_OPERACIE_FREZOVAT_ROVINU.Button_ok.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_BUTTON_OK
        Form_OPERACIE_FREZOVAT_ROVINU.Button_zrusit.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_BUTTON_ZRUSIT
        Form_OPERACIE_FREZOVAT_ROVINU.Button_zmaz_profil.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_BUTTTON_DELETE
        Form_OPERACIE_FREZOVAT_ROVINU.Button_pridaj_profil.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_BUTTTON_ADD
        Form_OPERACIE_FREZOVAT_ROVINU.TabPage1.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_TAB_CONTROL_HLAVNE
        Form_OPERACIE_FREZOVAT_ROVINU.TabPage2.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_TAB_CONTROL_VYSKY_A_HLBKY
        Form_OPERACIE_FREZOVAT_ROVINU.TabPage3.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_TAB_CONTROL_RIADKY
        ' If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA is True, the default name is not
        ' written, so a name already in TextBox_nazov_operacie stays.
        If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_UPRAVA = True Then Exit Sub
        Form_OPERACIE_FREZOVAT_ROVINU.TextBox_nazov_operacie.Text = Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_TEXTBOX_DEFAULT_NAME

    End Sub

    ''' <summary>
    ''' Swaps the selected operation with the one above it in
    ''' Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA, rebuilds the list and moves the
    ''' selection up with the item.
    ''' </summary>
    Private Sub Button_up_arrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_up_arrow.Click

        ' While this function returns True, the click does nothing at all: no swap, no refresh.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then

            Exit Sub
        End If
        ' The index is saved before Form1.OBNOV_LISTBOX_POSTUP rebuilds the list, so the
        ' reselection below does not depend on what the rebuild does to SelectedIndex.
        Dim VYBRANY_INDEX_OPERACIE As Integer
        VYBRANY_INDEX_OPERACIE = ListBox_POSTUP.SelectedIndex
        Dim POMOCNA_OPERACIA, POMOCNA_OPERACIA_DRUHA As Form1.FREZOVACIE_OPERACIE
        ' A ListBox reports SelectedIndex from -1 to Count-1, so this test holds for every value
        ' it can give. The real filtering is done by the two checks inside.
        If ListBox_POSTUP.SelectedIndex <= ListBox_POSTUP.Items.Count Then
            ' With no selection, the GoTo jumps past the refresh and reselection, so the list is
            ' left exactly as it was.
            If ListBox_POSTUP.SelectedIndex = -1 Then
                GoTo EXIT_PODINIENKA
            End If
            ' The first item has nothing above it, so the handler leaves by the same jump without
            ' refreshing.
            If ListBox_POSTUP.SelectedIndex = 0 Then
                GoTo EXIT_PODINIENKA
            End If
            If ListBox_POSTUP.SelectedIndex > 0 Then
                ' The list position is used directly as the array index, so the code relies on
                ' ListBox_POSTUP showing OPERACIE_FREZA entries in the same order.
                POMOCNA_OPERACIA = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(ListBox_POSTUP.SelectedIndex)
                POMOCNA_OPERACIA_DRUHA = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(ListBox_POSTUP.SelectedIndex - 1)
                ' Both entries were copied into temporaries first, so neither is lost in the swap.
                ' Example: with index 3 selected, slot 3 gets the former slot 2 and slot 2 gets
                ' the former slot 3.
                Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(VYBRANY_INDEX_OPERACIE) = POMOCNA_OPERACIA_DRUHA
                Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(VYBRANY_INDEX_OPERACIE - 1) = POMOCNA_OPERACIA

            End If
        End If
        ' The list is rebuilt from the swapped array before reselecting, so the rows match the new
        ' order.
        Form1.OBNOV_LISTBOX_POSTUP()
        ' The selection follows the moved item; in the example above it goes from 3 to 2, so
        ' repeated clicks keep moving the same operation upward.
        ListBox_POSTUP.SelectedIndex = VYBRANY_INDEX_OPERACIE - 1

' Jump target for the no-selection and first-item cases; the handler simply ends here.
EXIT_PODINIENKA:
    End Sub

    ''' <summary>
    ''' Mirror of Button_up_arrow_Click: swaps the selected operation with the one below it,
    ''' rebuilds the list and moves the selection down.
    ''' </summary>
    Private Sub Button_down_arrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_down_arrow.Click
        ' While this function returns True, the click is ignored.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() = True Then

            Exit Sub
        End If
        Dim VYBRANY_INDEX_OPERACIE As Integer
        VYBRANY_INDEX_OPERACIE = ListBox_POSTUP.SelectedIndex
        Dim POMOCNA_OPERACIA, POMOCNA_OPERACIA_DRUHA As Form1.FREZOVACIE_OPERACIE
        ' As in the up handler, this test holds for any SelectedIndex value; the checks inside
        ' decide.
        If ListBox_POSTUP.SelectedIndex <= ListBox_POSTUP.Items.Count Then
            If ListBox_POSTUP.SelectedIndex = -1 Then
                GoTo EXIT_PODINIENKA
            End If
            ' The last item has nothing below it, so the handler exits without swapping or
            ' refreshing.
            If ListBox_POSTUP.SelectedIndex = ListBox_POSTUP.Items.Count - 1 Then
                GoTo EXIT_PODINIENKA
            End If

            ' Example: with Count 5 and index 1 selected, slots 1 and 2 trade entries. Index 4
            ' never reaches here because of the check above.
            If ListBox_POSTUP.SelectedIndex < ListBox_POSTUP.Items.Count - 1 Then
                POMOCNA_OPERACIA = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(ListBox_POSTUP.SelectedIndex)
                POMOCNA_OPERACIA_DRUHA = Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(ListBox_POSTUP.SelectedIndex + 1)
                Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(VYBRANY_INDEX_OPERACIE) = POMOCNA_OPERACIA_DRUHA
                Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA(VYBRANY_INDEX_OPERACIE + 1) = POMOCNA_OPERACIA
            End If
        End If
        ' The rebuild has to come before the reselection so the rows reflect the swapped order.
        Form1.OBNOV_LISTBOX_POSTUP()
        ' The selection follows the item downward, from 1 to 2 in the example above.
        ListBox_POSTUP.SelectedIndex = VYBRANY_INDEX_OPERACIE + 1
EXIT_PODINIENKA:
    End Sub

    ''' <summary>
    ''' Puts the border back to zero when the pointer leaves the up arrow.
    ''' </summary>
    Private Sub Button_up_arrow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_up_arrow.MouseLeave
        Button_up_arrow.FlatAppearance.BorderSize = 0
    End Sub

    Private Sub Button_down_arrow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_down_arrow.MouseLeave
        Button_down_arrow.FlatAppearance.BorderSize = 0
    End Sub

    ''' <summary>
    ''' Makes all four buttons flat with no border. Their border color and mouse-over color are set
    ''' to their own background, so hovering shows no highlight.
    ''' </summary>
    Private Sub Form_POSTUP_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter


        Button_up_arrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button_up_arrow.FlatAppearance.BorderSize = 0
        Button_up_arrow.FlatAppearance.BorderColor = Button_up_arrow.BackColor
        Button_up_arrow.FlatAppearance.MouseOverBackColor = Button_up_arrow.BackColor
        Button_down_arrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button_down_arrow.FlatAppearance.BorderSize = 0
        Button_down_arrow.FlatAppearance.BorderColor = Button_down_arrow.BackColor
        Button_down_arrow.FlatAppearance.MouseOverBackColor = Button_down_arrow.BackColor
        Button_delete_item.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button_delete_item.FlatAppearance.BorderSize = 0
        Button_delete_item.FlatAppearance.BorderColor = Button_delete_item.BackColor
        ' The delete and copy buttons take their MouseOverBackColor from Button_down_arrow, not
        ' from themselves, so their hover color matches their background only while those colors
        ' are equal.
        Button_delete_item.FlatAppearance.MouseOverBackColor = Button_down_arrow.BackColor
        Button_copy_item.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button_copy_item.FlatAppearance.BorderSize = 0
        Button_copy_item.FlatAppearance.BorderColor = Button_copy_item.BackColor
        Button_copy_item.FlatAppearance.MouseOverBackColor = Button_down_arrow.BackColor

    End Sub

    ''' <summary>
    ''' Applies exactly the same settings as the MouseEnter handler. This way, leaving the form
    ''' restores the flat, borderless look whatever changed the buttons in between.
    ''' </summary>
    Private Sub Form_POSTUP_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Button_up_arrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button_up_arrow.FlatAppearance.BorderSize = 0
        Button_up_arrow.FlatAppearance.BorderColor = Button_up_arrow.BackColor
        Button_up_arrow.FlatAppearance.MouseOverBackColor = Button_up_arrow.BackColor
        Button_down_arrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button_down_arrow.FlatAppearance.BorderSize = 0
        Button_down_arrow.FlatAppearance.BorderColor = Button_down_arrow.BackColor
        Button_down_arrow.FlatAppearance.MouseOverBackColor = Button_down_arrow.BackColor
        Button_delete_item.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button_delete_item.FlatAppearance.BorderSize = 0
        Button_delete_item.FlatAppearance.BorderColor = Button_delete_item.BackColor
        Button_delete_item.FlatAppearance.MouseOverBackColor = Button_down_arrow.BackColor
        Button_copy_item.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Button_copy_item.FlatAppearance.BorderSize = 0
        Button_copy_item.FlatAppearance.BorderColor = Button_copy_item.BackColor
        Button_copy_item.FlatAppearance.MouseOverBackColor = Button_down_arrow.BackColor


    End Sub

    ''' <summary>
    ''' Resets the delete button's border to zero when the pointer leaves it, like the arrow
    ''' buttons' leave handlers.
    ''' </summary>
    Private Sub Button_delete_item_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_delete_item.MouseLeave
        Button_delete_item.FlatAppearance.BorderSize = 0
    End Sub
End Class
