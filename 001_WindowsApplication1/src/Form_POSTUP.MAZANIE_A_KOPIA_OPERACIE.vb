' Handles deleting and duplicating the selected milling operation of the current process, and
' opening a new drilling or profiling operation dialog on double-click. Every handler first calls
' PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA and does nothing more when it returns True.
' The operations live in Form1.POSTUP at the index chosen in ComboBox_POSTUP. Delete and copy
' replace that array with the one Form1's helper returns, call Form1.OBNOV_LISTBOX_POSTUP, and
' only then set ListBox_POSTUP.SelectedIndex, so the new index is applied to the refreshed list.
Imports System.Math
Partial Public Class Form_POSTUP
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Removes the operation at the selected row, then picks a new row that stays in range. For
    ''' example, deleting index 2 of 3 leaves 2 items, and Length-1 = 1 &lt; 2, so row 1 is
    ''' selected. Deleting index 0 of 2 leaves 1 item, and Length-1 = 0, so row 0 is selected.
    ''' </summary>
    Private Sub Button_delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_delete_item.Click


        'PROCEDURA pred zmenou operacie vypne funkcny panel ak je aktivovany.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() Then


        Else



            ' The list row is used directly as the index into OPERACIE_FREZA, so list rows must
            ' match the array order.
            Dim NAJDENY_INDEX As Integer = (Me.ListBox_POSTUP.SelectedIndex)


            ' With no row selected (-1), nothing is deleted.
            If NAJDENY_INDEX = -1 Then

            Else


                ' An empty operation array is left untouched.
                If (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1) > -1 Then


                    Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA = Form1.VYMAZ_OPERACIU_POSTUPU_NA_INDEXTE(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA, NAJDENY_INDEX)


                    Form1.OBNOV_LISTBOX_POSTUP()


                    ' When the last operation was removed, no selection is set because the list
                    ' has no rows.
                    If (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1) = -1 Then


                    ElseIf (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1) > -1 Then

                        ' Only one operation remains, so the only valid row is 0.
                        If (Form1.POSTUP(Me.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1) = 0 Then

                            'ak za vymazanou operaciou nic nebolo tak vyberiem prvu
                            'POKUSAM SA VYBRAT ROVNAKY INDEX AKO BOL SKOR 


                            Me.ListBox_POSTUP.SelectedIndex = 0

                        ElseIf (Form1.POSTUP(Me.ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1) < NAJDENY_INDEX Then
                            'ak za vymazanou operaciou nic nebolo tak vyberiem prvu
                            'POKUSAM SA VYBRAT ROVNAKY INDEX AKO BOL SKOR 


                            Me.ListBox_POSTUP.SelectedIndex = NAJDENY_INDEX - 1

                        Else

                            ' The next operation has moved into the deleted slot, so the same
                            ' index now selects it.
                            Me.ListBox_POSTUP.SelectedIndex = NAJDENY_INDEX

                        End If

                    End If


                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Duplicates the operation at the selected row and selects the row after it. For example,
    ''' copying row 2 selects row 3.
    ''' </summary>
    Private Sub Button_copy_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_copy_item.Click

        'PROCEDURA pred zmenou operacie vypne funkcny panel ak je aktivovany.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() Then


        Else


            ' The index is captured before the array is replaced, because the refresh below can
            ' change the list selection.
            Dim NAJDENY_INDEX As Integer = (Me.ListBox_POSTUP.SelectedIndex)

            ' With no operations there is nothing to copy.
            If (Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA.Length - 1) = -1 Then


            Else

                Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA = Form1.KOPIRUJ_OPERACIU_POSTUPU_NA_INDEXE(Form1.POSTUP(ComboBox_POSTUP.SelectedIndex).OPERACIE_FREZA, NAJDENY_INDEX)


                Form1.OBNOV_LISTBOX_POSTUP()

                ' Set only after the list refresh, so index NAJDENY_INDEX + 1 exists in the
                ' rebuilt list.
                Me.ListBox_POSTUP.SelectedIndex = NAJDENY_INDEX + 1


            End If

        End If


    End Sub


    ''' <summary>
    ''' A single click only closes an open function panel and starts nothing else.
    ''' </summary>
    Private Sub Panel_OPERACIE2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE2.Click


        'PROCEDURA pred zmenou operacie vypne funkcny panel ak je aktivovany.
        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() Then


        Else


        End If

    End Sub

    ''' <summary>
    ''' Opens the new-operation dialog that matches the tool type shown in LabeL_TYP_NASTROJ: "VR"
    ''' opens degressive drilling and "FR_VAL" opens profiling. Any other type opens nothing. The
    ''' wait cursor is reset at the end of this branch.
    ''' </summary>
    Private Sub Panel_OPERACIE2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_OPERACIE2.DoubleClick

        If PROCEDURA_NEAKTIVUJ_PANEL_AK_JE_OTVORENA_OPERACIA() Then


        Else

            Me.Cursor = Cursors.WaitCursor


            If LabeL_TYP_NASTROJ.Text = "VR" Then

                ' Places the dialog 200 px right of and 150 px below this form's corner.
                Dim POZICIA_FORMULARA As New Point
                POZICIA_FORMULARA.X = Me.Location.X + 200
                POZICIA_FORMULARA.Y = Me.Location.Y + 150

                Form_OPERACIE_DEGRESIVNE_VRTAT.Location = POZICIA_FORMULARA

                ' The flags mark the dialog as active and shown. UPRAVA = False means it opens for
                ' a new operation rather than an edit.
                Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER = True


                Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_FORMULAR_ZOBRAZENY = True

                Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_UPRAVA = False

                'nastavenie rychle vyvolateho formularu
                ReDim Preserve Form1.FORMULAR_OPERACIA_VRTANIE_DEGRESIVNE_VRTANIE_DIER_B(-1)

                'nastavenie vecici na novy tvar
                PREKLAD_OPERACIA_DEGRESIVNE_VRTAT()

                Form_OPERACIE_DEGRESIVNE_VRTAT.Show()


            End If


            If LabeL_TYP_NASTROJ.Text = "FR_VAL" Then

                Dim POZICIA_FORMULARA As New Point
                POZICIA_FORMULARA.X = Me.Location.X + 200
                POZICIA_FORMULARA.Y = Me.Location.Y + 150

                Form_OPERACIE_PROFILOVAT.Location = POZICIA_FORMULARA


                ' Profiling needs a previous tool, so with no operations only a message is shown
                ' and the dialog stays closed.
                If ListBox_POSTUP.Items.Count = 0 Then

                    MsgBox(Form1.PREKLAD_OPERACIA_PROFILOVAT_MSG_PREDOSLY_NASTROJ_NIEJE_FREZA)

                Else

                    ' With no selection, the new operation goes after the last row, so that row's
                    ' previous-tool diameter is used. A value of -1 means there is none, and the
                    ' numeric field keeps its value.
                    If ListBox_POSTUP.SelectedIndex = -1 Then
                        If POSTUP_PREDOSLI_NASTROJ(Me.ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_PROFILOVAT.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(Me.ListBox_POSTUP.Items.Count - 1).PRIEMER_PREDOSLEHO
                    End If


                    ' With a row selected, the diameter recorded for that row is used instead.
                    If ListBox_POSTUP.SelectedIndex <> -1 Then
                        If POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO <> -1 Then Form_OPERACIE_PROFILOVAT.NumericUpDown_priemer_nastroja.Value = POSTUP_PREDOSLI_NASTROJ(ListBox_POSTUP.SelectedIndex).PRIEMER_PREDOSLEHO
                    End If




                    Form1.FORMULAR_OPERACIA_PROFILOVAT = True
                    Form1.FORMULAR_OPERACIA_PROFILOVAT_FORMULAR_ZOBRAZENY = True
                    Form1.FORMULAR_OPERACIA_PROFILOVAT_UPRAVA = False


                    ReDim Preserve Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(-1)


                    ' The combo lists are cleared and refilled on every open, so repeated opens do
                    ' not duplicate items and new translated texts are picked up.
                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_nabehu.Items.Clear()
                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NABEH_ZIADEN)
                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NABEH_PLYNULO)
                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NABEH_KOLMICOU)

                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_vybehu.Items.Clear()
                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_vybehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NABEH_ZIADEN)
                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_vybehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NABEH_PLYNULO)
                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_vybehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NABEH_KOLMICOU)

                    Form_OPERACIE_PROFILOVAT.ComboBox_zaciatok_nabehu.Items.Clear()
                    Form_OPERACIE_PROFILOVAT.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_ZACIATOK_NA_ZACIATKU)
                    Form_OPERACIE_PROFILOVAT.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIOM)
                    Form_OPERACIE_PROFILOVAT.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIOM)
                    Form_OPERACIE_PROFILOVAT.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIEJ_PRIAMKE)
                    Form_OPERACIE_PROFILOVAT.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJDLHSIOM_OBLUKU)
                    Form_OPERACIE_PROFILOVAT.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIEJ_PRIAMKE)
                    Form_OPERACIE_PROFILOVAT.ComboBox_zaciatok_nabehu.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_NA_NAJKRATSIOM_OBLUKU)

                    Form_OPERACIE_PROFILOVAT.ComboBox_strategia.Items.Clear()
                    Form_OPERACIE_PROFILOVAT.ComboBox_strategia.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_STRATEGIA_KAZDY_PROFIL_NARAZ)
                    Form_OPERACIE_PROFILOVAT.ComboBox_strategia.Items.Add(Form1.PREKLAD_OPERACIA_PROFILOVAT_COMBOBOX_STRATEGIA_CO_ZABER_TO_PROFIL)

                    ' Default choices for lead-in, lead-out, strategy and start position. They are
                    ' valid only because each combo was just filled with at least two items.
                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_nabehu.SelectedIndex = 1
                    Form_OPERACIE_PROFILOVAT.ComboBox_typ_vybehu.SelectedIndex = 1
                    Form_OPERACIE_PROFILOVAT.ComboBox_strategia.SelectedIndex = 0
                    Form_OPERACIE_PROFILOVAT.ComboBox_zaciatok_nabehu.SelectedIndex = 1


                    ' Set before translation and Show, so the dialog treats its fields as already
                    ' filled.
                    Form1.FORMULAR_OPERACIA_PROFILOVAT_PREMENNE_DOSADENE_DO_FORMULARU = True
                    'nastavenie vecici na novy tvar
                    PREKLAD_OPERACIA_PROFILOVAT()

                    'FORMULAR_OPERACIA_PROFILOVAT_UPRAVA -> ak je true napln FORMULAR dosadenymi hodnotami
                    'FORMULAR_OPERACIA_PROFILOVAT_NUMER_OPERACIE_UPRAVA -> udava index v ktorom sa operacia nachadza
                    Form_OPERACIE_PROFILOVAT.Show()

                End If


            End If


            ' Show is non-modal, so the cursor returns to the arrow as soon as the dialog appears.
            Me.Cursor = Cursors.Arrow


        End If




    End Sub
End Class
