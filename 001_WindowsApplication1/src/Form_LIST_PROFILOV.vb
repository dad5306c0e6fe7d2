Imports System.Drawing.Drawing2D

''' <summary>
''' Picks profiles from Form1.UNIVERZALNY_PROFIL and appends them to the list of every target dialog
''' whose mode flag and shown flag are both True. The combo box index is used directly as an index
''' into Form1.UNIVERZALNY_PROFIL, both here and when drawing, so the combo items must keep the same
''' order and count as that array.
''' </summary>
Public Class Form_LIST_PROFILOV

    ''' <summary>
    ''' Closes without touching any target list; FormClosing then clears the flags.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZRUSIT.Click
        ' No target list and none of the Form1 profile arrays is touched before closing, so each
        ' target dialog keeps exactly what it had.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs for Cancel, for OK and for the window's close box alike. Clearing both flags tells
    ''' other code that the list dialog is no longer open.
    ''' </summary>
    Private Sub Form_LIST_PROFILOV_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This handler never sets e.Cancel. Only this dialog's two flags are reset; the target
        ' dialogs' own flags, which Button1_Click tests, keep their values.
        Form1.FORMULAR_LIST_PROFILOV = False
        Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = False
    End Sub

    ''' <summary>
    ''' Each target dialog has its own independent If block, so with several target dialogs open one
    ''' click feeds all of them, in this order. A failed check exits the whole handler and leaves
    ''' this dialog open, but any block that ran before it has already changed its list.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        ' Point-on-profile takes exactly one profile. It replaces the previous one instead of
        ' appending, and the name filter checkbox is ignored here.
        If Form1.FORMULAR_BOD_NA_PROFILE And Form1.FORMULAR_BOD_NA_PROFILE_FORMULAR_ZOBRAZENY Then
            ' SelectedIndex is -1 when the combo has no selected item, including when it holds no
            ' items at all. The message and exit come before any point-on-profile state is
            ' changed.
            If Me.ComboBox1.SelectedIndex = -1 Then
                MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_NIEJE_VYBRANY_ZIADEN_PROFIL)
                Exit Sub
            End If

            ' SelectedIndex is used as the array index with no bounds test, so a combo holding
            ' more items than Form1.UNIVERZALNY_PROFIL makes this line throw
            ' IndexOutOfRangeException.
            Form1.FORMULAR_BOD_NA_PROFILE_PROFIL = Form1.UNIVERZALNY_PROFIL(Me.ComboBox1.SelectedIndex)

            ' Clearing first keeps the point-on-profile list at a single row, showing only the
            ' NAZOV of the profile just stored in Form1.
            Form_bod_na_profile.ListBox_BOD_NA_PROFILE.Items.Clear()
            Form_bod_na_profile.ListBox_BOD_NA_PROFILE.Items.Add(Form1.FORMULAR_BOD_NA_PROFILE_PROFIL.NAZOV)

            ' The length is taken from the profile just stored in Form1. It feeds both the slider
            ' range and the numeric midpoint below.
            Dim dlzka_profilu As Double = Form1.DLZKA_PROFILU(Form1.FORMULAR_BOD_NA_PROFILE_PROFIL)

            ' The slider spans 0 to the rounded length, so a profile of length 37.2 gives a range
            ' of 0 to 37.
            Form_bod_na_profile.TrackBar1.Minimum = 0
            ' CInt rounds to the nearest integer with halves going to even: a length of 10.5 gives
            ' a maximum of 10, and 11.5 gives 12. A length beyond Integer range throws
            ' OverflowException.
            Form_bod_na_profile.TrackBar1.Maximum = CInt(dlzka_profilu)

            ' Setting Value can raise NumericUpDown1.ValueChanged; the flag is False during this
            ' assignment and True again right after it. The midpoint must lie within
            ' NumericUpDown1's Minimum..Maximum or the assignment throws. For a length of 37 the
            ' value is 18.5.
            Form1.FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY = False
            ' CDec converts the Double midpoint. A NaN, or a value outside Decimal range, throws
            ' OverflowException here, before the flag is set back to True.
            Form_bod_na_profile.NumericUpDown1.Value = CDec(dlzka_profilu / 2)
            Form1.FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY = True

            ' The slider takes the rounded midpoint, so 18.5 becomes 18. Because rounding keeps
            ' order, for a non-negative length this stays within 0..Maximum.
            Form_bod_na_profile.TrackBar1.Value = CInt(Form_bod_na_profile.NumericUpDown1.Value)
            ' When this block enables the slider, its range and value have already been set for
            ' the new profile.
            Form_bod_na_profile.TrackBar1.Enabled = True

            ' The flag is True again after the slider update, so it is True when the instruction
            ' refresh below runs.
            Form1.FORMULAR_BOD_NA_PROFILE_PROFIL_DEFINOVANY = True

            ' The refresh comes last, so it runs against the stored profile, the one-row list and
            ' the slider state set above.
            Form_bod_na_profile.OBNOV_INSTRUKCIU_BOD_NA_PROFILE()

        End If


        ' For toolpath from profiles the name filter checkbox is ignored, and only the combo
        ' selection is added. The duplicate test runs before the closed test, so an open profile
        ' that is already listed reports "already added".
        If Form1.FORMULAR_DRAHA_Z_PROFILU And Form1.FORMULAR_DRAHA_Z_PROFILU_FORMULAR_ZOBRAZENY Then
            ' The name filter checkbox is not consulted for this target. A missing combo selection
            ' stops the handler here even while name filtering is on, and every later target block
            ' is then skipped.
            If Me.ComboBox1.SelectedIndex = -1 Then
                MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_NIEJE_VYBRANY_ZIADEN_PROFIL)
                Exit Sub
            End If

            ' The profile is read once by index and reused for the duplicate test, the closure
            ' test and the append, so all three act on the same entry.
            Dim NOVY_PROFIL As Form1.UNIVERZALNY_PROFIL_STR = Form1.UNIVERZALNY_PROFIL(Me.ComboBox1.SelectedIndex)
            Dim PROFIL_NAZOV As String = NOVY_PROFIL.NAZOV

            ' Duplicates are detected by NAZOV, not by index, so two different profiles with the
            ' same name count as one. The list array must exist, possibly empty, because its
            ' Length is read; an empty array skips the loop.
            For g = 0 To Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED.Length - 1
                ' String = follows the project's Option Compare setting, and VB treats Nothing as
                ' equal to an empty string in this comparison.
                If PROFIL_NAZOV = Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED(g).NAZOV Then
                    MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_UZ_PRIDANY)
                    Exit Sub
                End If
            Next g


            ' A profile counts as closed only when its first element, POLE_OBJEKTOV(0), has both
            ' START_P_USED and END_P_USED set; no other element is examined.
            If Not NOVY_PROFIL.POLE_OBJEKTOV(0).START_P_USED Or Not NOVY_PROFIL.POLE_OBJEKTOV(0).END_P_USED Then
                ' This message is a fixed literal. Every other message in this handler comes from
                ' a Form1 translation field, so only this one does not change with the selected
                ' translation.
                MsgBox("Vkladaný profil nieje uzatvoreny!")
                Exit Sub
            End If

            ' The upper bound Length - 1 + 1 equals the old Length, so the array grows by one.
            ' With 3 entries it becomes 4, and the new profile lands at index 3.
            ReDim Preserve Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
            ' Starting from an empty array of Length 0, the ReDim gives Length 1 and the profile
            ' lands at index 0. ReDim Preserve keeps the earlier entries at their indices.
            Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED.Length - 1) = NOVY_PROFIL

            ' The list box is rebuilt from the array on every add, so list box row i always
            ' matches array entry i.
            Form_draha_RIADKY_Z_PROFILU.ListBox1.Items.Clear()
            For f = 0 To Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED.Length - 1
                Form_draha_RIADKY_Z_PROFILU.ListBox1.Items.Add(Form1.FORMULAR_DRAHA_Z_PROFILU_LISTBOX_ITEMS_ADDED(f).NAZOV)
            Next f

            ' The instruction refresh runs only after both the array and the list box hold the new
            ' profile.
            Form_draha_RIADKY_Z_PROFILU.OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU()

        End If

        ' Plane milling has two exclusive modes chosen by the checkbox: add the one combo
        ' selection, or add every profile whose name contains the search text.
        If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU And Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_FORMULAR_ZOBRAZENY Then
            ' Single mode checks, in this order, for no selection, a duplicate name and an open
            ' profile, and stops at the first failure.
            If Not Me.CheckBox_definovat_nazvom.Checked = True Then
                ' Plane milling uses its own no-selection message field, not the shared list
                ' dialog field used by the two targets above.
                If Me.ComboBox1.SelectedIndex = -1 Then
                    MsgBox(Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_NIEJE_VYBER_PROFILU)
                    Exit Sub
                End If


                Dim NOVY_PROFIL As Form1.UNIVERZALNY_PROFIL_STR = Form1.UNIVERZALNY_PROFIL(Me.ComboBox1.SelectedIndex)
                Dim PROFIL_NAZOV As String = NOVY_PROFIL.NAZOV

                ' Names are compared against the plane milling list only. A profile already listed
                ' for another operation is still accepted here.
                For g = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1
                    If PROFIL_NAZOV = Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(g).NAZOV Then
                        MsgBox(Form1.PREKLAD_OPERACIA_FREZOVAT_ROVINU_MSG_UZ_JE_PRIDANY)
                        Exit Sub
                    End If
                Next g


                ' Same first-element closure rule as the toolpath target, but the message comes
                ' from a translation field. A name already listed is reported as a duplicate
                ' before this test runs.
                If Not NOVY_PROFIL.POLE_OBJEKTOV(0).START_P_USED Or Not NOVY_PROFIL.POLE_OBJEKTOV(0).END_P_USED Then
                    MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_NIEJE_UZATVORENY_A_PRETO_NEVHODNY_PRE_OPERACIU)
                    Exit Sub
                End If

                ' Grows the plane milling array by one, so each accepted profile adds exactly one
                ' entry at the end.
                ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1) = NOVY_PROFIL

                ' The plane milling list box is filled from its own array, so its rows follow the
                ' order in which profiles were accepted.
                Form_OPERACIE_FREZOVAT_ROVINU.ListBox_profily.Items.Clear()
                For f = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_FREZOVAT_ROVINU.ListBox_profily.Items.Add(Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(f).NAZOV)
                Next f

                ' Refreshes the plane milling instruction once the list shows the new entry. If
                ' any check above failed, the handler has already exited and this call does not
                ' happen.
                Form_OPERACIE_FREZOVAT_ROVINU.OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()

            End If

            ' String.Contains compares ordinally and case-sensitively, which is what the warning
            ' label tells the user. An empty search text matches every profile. This mode needs no
            ' combo selection; if nothing new matches, the list is rebuilt unchanged and the
            ' dialog still closes.
            If Me.CheckBox_definovat_nazvom.Checked Then
                ' The text is read once and applied to every profile in the loop below. Example:
                ' the text "ab" matches "xab1" but not "AB1".
                Dim filter_profily_retazec As String = Me.TextBox_hladany_retazec.Text
                ' An empty array has Length 0, so Length - 1 is -1 and any loop over it runs zero
                ' times until something is appended.
                Dim filter_profily() As Integer = {}

                ' Scans all of Form1.UNIVERZALNY_PROFIL by index. Contains is called on each
                ' NAZOV, so a Nothing name there throws NullReferenceException.
                For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                    If Form1.UNIVERZALNY_PROFIL(i).NAZOV.Contains(filter_profily_retazec) Then
                        ' Each open match gets its own message box and is skipped, while the rest
                        ' of the batch still goes ahead. This is the only name filter that tests
                        ' closure.
                        If Not Form1.UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(0).START_P_USED Or Not Form1.UNIVERZALNY_PROFIL(i).POLE_OBJEKTOV(0).END_P_USED Then
                            ' A space and the profile's name follow the translated text, so each
                            ' message box names the open profile it refers to.
                            MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_NIEJE_UZATVORENY_A_PRETO_NEVHODNY_PRE_OPERACIU & " " & Form1.UNIVERZALNY_PROFIL(i).NAZOV)
                        Else
                            ' Grows the match list by one: from Length 0 the upper bound is 0 - 1
                            ' + 1 = 0, which gives one slot. The array index i is stored, not the
                            ' profile itself.
                            ReDim Preserve filter_profily(filter_profily.Length - 1 + 1)
                            filter_profily(filter_profily.Length - 1) = i
                        End If

                    End If
                Next i

                ' Collects the matched indices whose NAZOV already appears in the plane milling
                ' list; the next loop subtracts them so only names not yet listed are appended.
                Dim filter_profily_uzatvorene() As Integer = {}

                ' For each match, the whole plane milling list is scanned. The loop keeps going
                ' after a hit, but exist_profil can only turn True, so the outcome is the same.
                For s = 0 To filter_profily.Length - 1
                    ' Declared with an initializer inside the loop, so it is reset to False for
                    ' each match and an earlier hit cannot carry over.
                    Dim exist_profil As Boolean = False
                    For j = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1
                        If Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(j).NAZOV = Form1.UNIVERZALNY_PROFIL(filter_profily(s)).NAZOV Then
                            exist_profil = True
                        End If
                    Next j
                    ' Only matches whose name is already listed are recorded here; all matches
                    ' also stay in filter_profily.
                    If exist_profil Then
                        ReDim Preserve filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1 + 1)
                        filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1) = filter_profily(s)
                    End If
                Next s

                ' Matches minus those already listed. Example: profiles "A1", "A2", "B1", the list
                ' holds "A2", search text "A": matches are 0 and 1, already listed is 1, so only 0
                ' is appended. Names are compared only against the existing list, so two matching
                ' profiles that share one name are both appended.
                Dim filter_profily_bez_duplicity() As Integer = {}

                ' Walks the matches in their stored order, so appended profiles keep the order
                ' they have in Form1.UNIVERZALNY_PROFIL.
                For z = 0 To filter_profily.Length - 1
                    ' Reset for each match by its initializer. Here it means the index was found
                    ' among the already listed ones.
                    Dim exist_profil As Boolean = False

                    For h = 0 To filter_profily_uzatvorene.Length - 1
                        ' Compared by index, not by name, because filter_profily_uzatvorene holds
                        ' indices copied from filter_profily itself.
                        If filter_profily(z) = filter_profily_uzatvorene(h) Then
                            exist_profil = True
                        End If
                    Next h

                    ' The Then branch is empty, so only the Else path acts: indices not found in
                    ' filter_profily_uzatvorene are kept.
                    If exist_profil Then
                    Else
                        ReDim Preserve filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1 + 1)
                        filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1) = filter_profily(z)
                    End If
                Next z

                ' Each pass grows the target array by one. Example: a list of 1 entry and two new
                ' indices give lengths 2 and then 3, with the new profiles at indices 1 and 2.
                For b = 0 To filter_profily_bez_duplicity.Length - 1
                    ReDim Preserve Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                    Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1) = Form1.UNIVERZALNY_PROFIL(filter_profily_bez_duplicity(b))
                Next b

                ' The list box is rebuilt once after the whole batch rather than once per profile.
                Form_OPERACIE_FREZOVAT_ROVINU.ListBox_profily.Items.Clear()
                For d = 0 To Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_FREZOVAT_ROVINU.ListBox_profily.Items.Add(Form1.FORMULAR_OPERACIA_FREZOVAT_ROVINU_LISTBOX_ITEMS_ADDED(d).NAZOV)
                Next d

                ' The refresh runs even when nothing was appended, for example when every match
                ' was open or already listed.
                Form_OPERACIE_FREZOVAT_ROVINU.OBNOV_INSTRUKCIU_RIADKY_Z_PROFILU_POSTUP()

            End If
        End If

        ' For profiling, neither mode checks that a profile is closed, unlike plane milling and
        ' toolpath, so open profiles are accepted.
        If Form1.FORMULAR_OPERACIA_PROFILOVAT And Form1.FORMULAR_OPERACIA_PROFILOVAT_FORMULAR_ZOBRAZENY Then
            ' Not applies to the whole comparison, because = binds tighter than Not. This branch
            ' is the unchecked case, and the If after it is the checked case.
            If Not Me.CheckBox_definovat_nazvom.Checked = True Then
                ' Profiling has its own no-selection message field, as plane milling does.
                If Me.ComboBox1.SelectedIndex = -1 Then
                    MsgBox(Form1.PREKLAD_OPERACIA_PROFILOVAT_MSG_NIEJE_VYBER_PROFILU)
                    Exit Sub
                End If

                Dim NOVY_PROFIL As Form1.UNIVERZALNY_PROFIL_STR = Form1.UNIVERZALNY_PROFIL(Me.ComboBox1.SelectedIndex)
                Dim PROFIL_NAZOV As String = NOVY_PROFIL.NAZOV

                ' Duplicate test by NAZOV against the profiling list only. No closure test
                ' follows, so an open profile with a new name goes straight to the append.
                For v = 0 To Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1
                    If PROFIL_NAZOV = Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(v).NAZOV Then
                        MsgBox(Form1.PREKLAD_OPERACIA_PROFILOVAT_MSG_UZ_JE_PRIDANY)
                        Exit Sub
                    End If
                Next v

                ReDim Preserve Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1) = NOVY_PROFIL

                ' The profiling list box is cleared and refilled from its array in index order, so
                ' row i shows entry i.
                Form_OPERACIE_PROFILOVAT.ListBox_profilovanie_profily.Items.Clear()
                For c = 0 To Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_PROFILOVAT.ListBox_profilovanie_profily.Items.Add(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(c).NAZOV)
                Next c

                ' Once a selection exists and its name is new, nothing in this block can stop
                ' before this refresh.
                Form_OPERACIE_PROFILOVAT.OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
            End If

            ' Name mode for profiling has no closure test, so every name that contains the text is
            ' a candidate.
            If Me.CheckBox_definovat_nazvom.Checked Then
                Dim filter_profily_retazec As String = Me.TextBox_hladany_retazec.Text
                Dim filter_profily() As Integer = {}

                For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                    ' Any profile whose NAZOV contains the search text is recorded, open or
                    ' closed. An empty text records every index.
                    If Form1.UNIVERZALNY_PROFIL(i).NAZOV.Contains(filter_profily_retazec) Then
                        ReDim Preserve filter_profily(filter_profily.Length - 1 + 1)
                        filter_profily(filter_profily.Length - 1) = i
                    End If
                Next i

                ' Collects the matched indices whose NAZOV is already in the profiling list. No
                ' closure is tested here.
                Dim filter_profily_uzatvorene() As Integer = {}

                For s = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False
                    For j = 0 To Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1
                        ' The comparison is against the profiling list only. A match that is
                        ' listed under another operation does not count.
                        If Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(j).NAZOV = Form1.UNIVERZALNY_PROFIL(filter_profily(s)).NAZOV Then
                            exist_profil = True
                        End If
                    Next j
                    If exist_profil Then
                        ReDim Preserve filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1 + 1)
                        filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1) = filter_profily(s)
                    End If
                Next s

                Dim filter_profily_bez_duplicity() As Integer = {}

                ' Keeps the matched indices that are not yet listed, in their original order.
                For z = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False

                    For h = 0 To filter_profily_uzatvorene.Length - 1
                        If filter_profily(z) = filter_profily_uzatvorene(h) Then
                            exist_profil = True
                        End If
                    Next h

                    If exist_profil Then
                    Else
                        ReDim Preserve filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1 + 1)
                        filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1) = filter_profily(z)
                    End If
                Next z

                ' Appends each remaining profile. Two unlisted matches that share one name are
                ' both appended, because they are not compared with each other.
                For b = 0 To filter_profily_bez_duplicity.Length - 1
                    ReDim Preserve Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                    Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1) = Form1.UNIVERZALNY_PROFIL(filter_profily_bez_duplicity(b))
                Next b

                ' The list box is refilled from the whole profiling array after the batch.
                Form_OPERACIE_PROFILOVAT.ListBox_profilovanie_profily.Items.Clear()
                For d = 0 To Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_PROFILOVAT.ListBox_profilovanie_profily.Items.Add(Form1.FORMULAR_OPERACIA_PROFILOVAT_LISTBOX_ITEMS_ADDED(d).NAZOV)
                Next d

                ' The profiling instruction is refreshed even when the batch appended nothing.
                Form_OPERACIE_PROFILOVAT.OBNOV_INSTRUKCIU_PROFILOVAT_POSTUP()
            End If
        End If

        ' Same two-mode flow as profiling, applied to the FORMULAR_OPERACIA_DRAZKA list; open
        ' profiles are accepted.
        If Form1.FORMULAR_OPERACIA_DRAZKA And Form1.FORMULAR_OPERACIA_DRAZKA_FORMULAR_ZOBRAZENY Then
            ' The same test on opposite states of the checkbox chooses single or name mode for
            ' this target.
            If Not Me.CheckBox_definovat_nazvom.Checked = True Then
                If Me.ComboBox1.SelectedIndex = -1 Then
                    ' Uses the DRAZKA no-selection message field.
                    MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_MSG_NIEJE_VYBER_PROFILU)
                    Exit Sub
                End If


                Dim NOVY_PROFIL As Form1.UNIVERZALNY_PROFIL_STR = Form1.UNIVERZALNY_PROFIL(Me.ComboBox1.SelectedIndex)
                Dim PROFIL_NAZOV As String = NOVY_PROFIL.NAZOV

                ' Duplicate test against the DRAZKA list only. No closure test follows it.
                For m = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1
                    If PROFIL_NAZOV = Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(m).NAZOV Then
                        MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_MSG_UZ_JE_PRIDANY)
                        Exit Sub
                    End If
                Next m

                ' Grows the DRAZKA array by one. From empty, the upper bound becomes 0 and the
                ' profile lands at index 0.
                ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1) = NOVY_PROFIL

                ' The DRAZKA list box is rebuilt from its array, so its rows follow the array
                ' order.
                Form_OPERACIE_DRAZKA.ListBox_drazka_profily.Items.Clear()
                For n = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_DRAZKA.ListBox_drazka_profily.Items.Add(Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(n).NAZOV)
                Next n

                ' Refreshes the DRAZKA instruction after the list is rebuilt.
                Form_OPERACIE_DRAZKA.OBNOV_INSTRUKCIU_DRAZKA_POSTUP()
            End If

            ' Name mode again records every match, open or closed.
            If Me.CheckBox_definovat_nazvom.Checked Then
                Dim filter_profily_retazec As String = Me.TextBox_hladany_retazec.Text
                Dim filter_profily() As Integer = {}

                For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                    If Form1.UNIVERZALNY_PROFIL(i).NAZOV.Contains(filter_profily_retazec) Then
                        ReDim Preserve filter_profily(filter_profily.Length - 1 + 1)
                        filter_profily(filter_profily.Length - 1) = i
                    End If
                Next i

                ' Holds matched indices whose NAZOV is already in the DRAZKA list.
                Dim filter_profily_uzatvorene() As Integer = {}

                For s = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False
                    For j = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1
                        If Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(j).NAZOV = Form1.UNIVERZALNY_PROFIL(filter_profily(s)).NAZOV Then
                            exist_profil = True
                        End If
                    Next j
                    If exist_profil Then
                        ReDim Preserve filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1 + 1)
                        filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1) = filter_profily(s)
                    End If
                Next s

                Dim filter_profily_bez_duplicity() As Integer = {}

                ' Keeps matched indices not found among the already listed ones.
                For z = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False

                    For h = 0 To filter_profily_uzatvorene.Length - 1
                        If filter_profily(z) = filter_profily_uzatvorene(h) Then
                            exist_profil = True
                        End If
                    Next h

                    If exist_profil Then
                    Else
                        ReDim Preserve filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1 + 1)
                        filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1) = filter_profily(z)
                    End If
                Next z

                ' Appends the remaining profiles one at a time, each at the new last index.
                For b = 0 To filter_profily_bez_duplicity.Length - 1
                    ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                    Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1) = Form1.UNIVERZALNY_PROFIL(filter_profily_bez_duplicity(b))
                Next b

                ' Rebuilt once, after all appends for this target.
                Form_OPERACIE_DRAZKA.ListBox_drazka_profily.Items.Clear()
                For d = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_DRAZKA.ListBox_drazka_profily.Items.Add(Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(d).NAZOV)
                Next d

                ' Runs whether or not anything new was appended.
                Form_OPERACIE_DRAZKA.OBNOV_INSTRUKCIU_DRAZKA_POSTUP()
            End If
        End If

        ' Same two-mode flow as profiling, applied to the FORMULAR_OPERACIA_DRAZKA_WAVE list; open
        ' profiles are accepted.
        If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE And Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_FORMULAR_ZOBRAZENY Then
            ' Single mode for the wave variant, with the same flow as the DRAZKA target but a
            ' separate array and list box.
            If Not Me.CheckBox_definovat_nazvom.Checked = True Then
                If Me.ComboBox1.SelectedIndex = -1 Then
                    ' Uses the DRAZKA_WAVE no-selection message field.
                    MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_NIEJE_VYBER_PROFILU)
                    Exit Sub
                End If


                Dim NOVY_PROFIL As Form1.UNIVERZALNY_PROFIL_STR = Form1.UNIVERZALNY_PROFIL(Me.ComboBox1.SelectedIndex)
                Dim PROFIL_NAZOV As String = NOVY_PROFIL.NAZOV

                ' Names are compared only against the DRAZKA_WAVE list. The plain DRAZKA list is
                ' not consulted, so one profile can sit in both.
                For m = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1
                    If PROFIL_NAZOV = Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(m).NAZOV Then
                        MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_WAVE_MSG_UZ_JE_PRIDANY)
                        Exit Sub
                    End If
                Next m

                ' Grows the DRAZKA_WAVE array by one and writes the selected profile into the new
                ' last slot.
                ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1) = NOVY_PROFIL

                ' The wave list box is rebuilt from its own array.
                Form_OPERACIE_DRAZKA_WAVE.ListBox_drazka_wave_profily.Items.Clear()
                For n = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_DRAZKA_WAVE.ListBox_drazka_wave_profily.Items.Add(Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(n).NAZOV)
                Next n

                ' Refreshes the wave instruction after the list is rebuilt.
                Form_OPERACIE_DRAZKA_WAVE.OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
            End If

            ' Name mode for the wave variant, again without a closure test.
            If Me.CheckBox_definovat_nazvom.Checked Then
                Dim filter_profily_retazec As String = Me.TextBox_hladany_retazec.Text
                Dim filter_profily() As Integer = {}

                For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                    If Form1.UNIVERZALNY_PROFIL(i).NAZOV.Contains(filter_profily_retazec) Then
                        ReDim Preserve filter_profily(filter_profily.Length - 1 + 1)
                        filter_profily(filter_profily.Length - 1) = i
                    End If
                Next i

                ' Holds matched indices whose NAZOV is already in the DRAZKA_WAVE list.
                Dim filter_profily_uzatvorene() As Integer = {}

                For s = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False
                    For j = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1
                        If Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(j).NAZOV = Form1.UNIVERZALNY_PROFIL(filter_profily(s)).NAZOV Then
                            exist_profil = True
                        End If
                    Next j
                    If exist_profil Then
                        ReDim Preserve filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1 + 1)
                        filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1) = filter_profily(s)
                    End If
                Next s

                Dim filter_profily_bez_duplicity() As Integer = {}

                ' Keeps only matched indices not found among those already listed.
                For z = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False

                    For h = 0 To filter_profily_uzatvorene.Length - 1
                        If filter_profily(z) = filter_profily_uzatvorene(h) Then
                            exist_profil = True
                        End If
                    Next h

                    If exist_profil Then
                    Else
                        ReDim Preserve filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1 + 1)
                        filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1) = filter_profily(z)
                    End If
                Next z

                ' Each remaining index adds one entry to the DRAZKA_WAVE array.
                For b = 0 To filter_profily_bez_duplicity.Length - 1
                    ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                    Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1) = Form1.UNIVERZALNY_PROFIL(filter_profily_bez_duplicity(b))
                Next b

                ' The wave list box is rebuilt after the whole batch.
                Form_OPERACIE_DRAZKA_WAVE.ListBox_drazka_wave_profily.Items.Clear()
                For d = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_DRAZKA_WAVE.ListBox_drazka_wave_profily.Items.Add(Form1.FORMULAR_OPERACIA_DRAZKA_WAVE_LISTBOX_ITEMS_ADDED(d).NAZOV)
                Next d

                ' Runs even when no profile was appended.
                Form_OPERACIE_DRAZKA_WAVE.OBNOV_INSTRUKCIU_DRAZKA_WAVE_POSTUP()
            End If
        End If

        ' Same two-mode flow as profiling, applied to the FORMULAR_OPERACIA_ZAPICH list; open
        ' profiles are accepted.
        If Form1.FORMULAR_OPERACIA_ZAPICH And Form1.FORMULAR_OPERACIA_ZAPICH_FORMULAR_ZOBRAZENY Then
            ' Single mode for the ZAPICH target; after a new name is found, no further check can
            ' stop the append.
            If Not Me.CheckBox_definovat_nazvom.Checked = True Then
                If Me.ComboBox1.SelectedIndex = -1 Then
                    ' Uses the ZAPICH no-selection message field.
                    MsgBox(Form1.PREKLAD_OPERACIA_ZAPICH_MSG_NIEJE_VYBER_PROFILU)
                    Exit Sub
                End If


                Dim NOVY_PROFIL As Form1.UNIVERZALNY_PROFIL_STR = Form1.UNIVERZALNY_PROFIL(Me.ComboBox1.SelectedIndex)
                Dim PROFIL_NAZOV As String = NOVY_PROFIL.NAZOV

                ' Duplicate test against the ZAPICH list only.
                For m = 0 To Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1
                    If PROFIL_NAZOV = Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(m).NAZOV Then
                        MsgBox(Form1.PREKLAD_OPERACIA_ZAPICH_MSG_UZ_JE_PRIDANY)
                        Exit Sub
                    End If
                Next m

                ' Grows the ZAPICH array by one. With 2 entries the upper bound becomes 2 and the
                ' profile lands at index 2.
                ReDim Preserve Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1) = NOVY_PROFIL

                ' The ZAPICH list box is rebuilt from its array in index order.
                Form_OPERACIE_ZAPICH.ListBox_zapich_profily.Items.Clear()
                For n = 0 To Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_ZAPICH.ListBox_zapich_profily.Items.Add(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(n).NAZOV)
                Next n

                ' Refreshes the ZAPICH instruction after the rebuild.
                Form_OPERACIE_ZAPICH.OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
            End If

            ' Name mode for ZAPICH records every match, open or closed.
            If Me.CheckBox_definovat_nazvom.Checked Then
                Dim filter_profily_retazec As String = Me.TextBox_hladany_retazec.Text
                Dim filter_profily() As Integer = {}

                For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                    If Form1.UNIVERZALNY_PROFIL(i).NAZOV.Contains(filter_profily_retazec) Then
                        ReDim Preserve filter_profily(filter_profily.Length - 1 + 1)
                        filter_profily(filter_profily.Length - 1) = i
                    End If
                Next i

                ' Holds matched indices whose NAZOV is already in the ZAPICH list.
                Dim filter_profily_uzatvorene() As Integer = {}

                For s = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False
                    For j = 0 To Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1
                        If Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(j).NAZOV = Form1.UNIVERZALNY_PROFIL(filter_profily(s)).NAZOV Then
                            exist_profil = True
                        End If
                    Next j
                    If exist_profil Then
                        ReDim Preserve filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1 + 1)
                        filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1) = filter_profily(s)
                    End If
                Next s

                Dim filter_profily_bez_duplicity() As Integer = {}

                ' Keeps matched indices not already listed, in their stored order.
                For z = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False

                    For h = 0 To filter_profily_uzatvorene.Length - 1
                        If filter_profily(z) = filter_profily_uzatvorene(h) Then
                            exist_profil = True
                        End If
                    Next h

                    If exist_profil Then
                    Else
                        ReDim Preserve filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1 + 1)
                        filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1) = filter_profily(z)
                    End If
                Next z

                ' Appends the remaining profiles to the ZAPICH array.
                For b = 0 To filter_profily_bez_duplicity.Length - 1
                    ReDim Preserve Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                    Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1) = Form1.UNIVERZALNY_PROFIL(filter_profily_bez_duplicity(b))
                Next b

                ' Rebuilt once after the batch.
                Form_OPERACIE_ZAPICH.ListBox_zapich_profily.Items.Clear()
                For d = 0 To Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_ZAPICH.ListBox_zapich_profily.Items.Add(Form1.FORMULAR_OPERACIA_ZAPICH_LISTBOX_ITEMS_ADDED(d).NAZOV)
                Next d

                ' Runs whether or not anything was appended.
                Form_OPERACIE_ZAPICH.OBNOV_INSTRUKCIU_ZAPICH_POSTUP()
            End If
        End If

        ' Same two-mode flow as profiling, applied to the FORMULAR_OPERACIA_RIADKOVAT_HRANU list;
        ' open profiles are accepted.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU And Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_FORMULAR_ZOBRAZENY Then
            ' Single mode for the RIADKOVAT_HRANU target.
            If Not Me.CheckBox_definovat_nazvom.Checked = True Then
                If Me.ComboBox1.SelectedIndex = -1 Then
                    ' This target reuses the list dialog's shared no-selection message, as
                    ' toolpath and point-on-profile do, instead of an operation-specific field.
                    MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_NIEJE_VYBRANY_ZIADEN_PROFIL)
                    Exit Sub
                End If


                Dim NOVY_PROFIL As Form1.UNIVERZALNY_PROFIL_STR = Form1.UNIVERZALNY_PROFIL(Me.ComboBox1.SelectedIndex)
                Dim PROFIL_NAZOV As String = NOVY_PROFIL.NAZOV

                For m = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1
                    If PROFIL_NAZOV = Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(m).NAZOV Then
                        ' The shared already-added message is reused here too.
                        MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_UZ_PRIDANY)
                        Exit Sub
                    End If
                Next m

                ' Grows the RIADKOVAT_HRANU array by one and writes the selected profile into the
                ' new last slot.
                ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1) = NOVY_PROFIL

                ' The list box is rebuilt from the RIADKOVAT_HRANU array.
                Form_OPERACIE_RIADKOVAT_HRANU.ListBox_riadkovat_hranu_profily.Items.Clear()
                For n = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_RIADKOVAT_HRANU.ListBox_riadkovat_hranu_profily.Items.Add(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(n).NAZOV)
                Next n

                ' Refreshes this target's instruction after the rebuild.
                Form_OPERACIE_RIADKOVAT_HRANU.OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
            End If

            ' Name mode for RIADKOVAT_HRANU, without a closure test.
            If Me.CheckBox_definovat_nazvom.Checked Then
                Dim filter_profily_retazec As String = Me.TextBox_hladany_retazec.Text
                Dim filter_profily() As Integer = {}

                For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                    If Form1.UNIVERZALNY_PROFIL(i).NAZOV.Contains(filter_profily_retazec) Then
                        ReDim Preserve filter_profily(filter_profily.Length - 1 + 1)
                        filter_profily(filter_profily.Length - 1) = i
                    End If
                Next i

                ' Holds matched indices whose NAZOV is already in the RIADKOVAT_HRANU list.
                Dim filter_profily_uzatvorene() As Integer = {}

                For s = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False
                    For j = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1
                        If Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(j).NAZOV = Form1.UNIVERZALNY_PROFIL(filter_profily(s)).NAZOV Then
                            exist_profil = True
                        End If
                    Next j
                    If exist_profil Then
                        ReDim Preserve filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1 + 1)
                        filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1) = filter_profily(s)
                    End If
                Next s

                Dim filter_profily_bez_duplicity() As Integer = {}

                ' Keeps matched indices not already listed.
                For z = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False

                    For h = 0 To filter_profily_uzatvorene.Length - 1
                        If filter_profily(z) = filter_profily_uzatvorene(h) Then
                            exist_profil = True
                        End If
                    Next h

                    If exist_profil Then
                    Else
                        ReDim Preserve filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1 + 1)
                        filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1) = filter_profily(z)
                    End If
                Next z

                ' Appends the remaining profiles one at a time.
                For b = 0 To filter_profily_bez_duplicity.Length - 1
                    ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                    Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1) = Form1.UNIVERZALNY_PROFIL(filter_profily_bez_duplicity(b))
                Next b

                ' Rebuilt once after the batch.
                Form_OPERACIE_RIADKOVAT_HRANU.ListBox_riadkovat_hranu_profily.Items.Clear()
                For d = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_RIADKOVAT_HRANU.ListBox_riadkovat_hranu_profily.Items.Add(Form1.FORMULAR_OPERACIA_RIADKOVAT_HRANU_LISTBOX_ITEMS_ADDED(d).NAZOV)
                Next d

                ' Runs even when the batch appended nothing.
                Form_OPERACIE_RIADKOVAT_HRANU.OBNOV_INSTRUKCIU_RIADKOVAT_HRANU()
            End If
        End If

        ' Same two-mode flow as profiling, applied to the FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE
        ' list; open profiles are accepted.
        If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE And Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_FORMULAR_ZOBRAZENY Then
            ' Single mode for the RIADKOVAT_ZAOBLENIE target, the last of the target blocks.
            If Not Me.CheckBox_definovat_nazvom.Checked = True Then
                If Me.ComboBox1.SelectedIndex = -1 Then
                    ' Uses the shared list dialog message, like RIADKOVAT_HRANU.
                    MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_NIEJE_VYBRANY_ZIADEN_PROFIL)
                    Exit Sub
                End If


                Dim NOVY_PROFIL As Form1.UNIVERZALNY_PROFIL_STR = Form1.UNIVERZALNY_PROFIL(Me.ComboBox1.SelectedIndex)
                Dim PROFIL_NAZOV As String = NOVY_PROFIL.NAZOV

                For m = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1
                    If PROFIL_NAZOV = Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(m).NAZOV Then
                        ' Shared already-added message, compared against the RIADKOVAT_ZAOBLENIE
                        ' list only.
                        MsgBox(Form1.PREKLAD_LIST_PROFILOV_MSG_UZ_PRIDANY)
                        Exit Sub
                    End If
                Next m

                ' Grows the RIADKOVAT_ZAOBLENIE array by one and writes the selected profile into
                ' the new last slot.
                ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1) = NOVY_PROFIL

                ' The list box is rebuilt from the RIADKOVAT_ZAOBLENIE array.
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ListBox_riadkovat_zaoblenie_profily.Items.Clear()
                For n = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ListBox_riadkovat_zaoblenie_profily.Items.Add(Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(n).NAZOV)
                Next n

                ' Refreshes this target's instruction after the rebuild.
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
            End If

            ' Name mode for RIADKOVAT_ZAOBLENIE, again without a closure test.
            If Me.CheckBox_definovat_nazvom.Checked Then
                Dim filter_profily_retazec As String = Me.TextBox_hladany_retazec.Text
                Dim filter_profily() As Integer = {}

                For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                    If Form1.UNIVERZALNY_PROFIL(i).NAZOV.Contains(filter_profily_retazec) Then
                        ReDim Preserve filter_profily(filter_profily.Length - 1 + 1)
                        filter_profily(filter_profily.Length - 1) = i
                    End If
                Next i

                ' Holds matched indices whose NAZOV is already in the RIADKOVAT_ZAOBLENIE list.
                Dim filter_profily_uzatvorene() As Integer = {}

                For s = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False
                    For j = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1
                        If Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(j).NAZOV = Form1.UNIVERZALNY_PROFIL(filter_profily(s)).NAZOV Then
                            exist_profil = True
                        End If
                    Next j
                    If exist_profil Then
                        ReDim Preserve filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1 + 1)
                        filter_profily_uzatvorene(filter_profily_uzatvorene.Length - 1) = filter_profily(s)
                    End If
                Next s

                Dim filter_profily_bez_duplicity() As Integer = {}

                ' Keeps matched indices not already listed.
                For z = 0 To filter_profily.Length - 1
                    Dim exist_profil As Boolean = False

                    For h = 0 To filter_profily_uzatvorene.Length - 1
                        If filter_profily(z) = filter_profily_uzatvorene(h) Then
                            exist_profil = True
                        End If
                    Next h

                    If exist_profil Then
                    Else
                        ReDim Preserve filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1 + 1)
                        filter_profily_bez_duplicity(filter_profily_bez_duplicity.Length - 1) = filter_profily(z)
                    End If
                Next z

                ' Appends the remaining profiles one at a time.
                For b = 0 To filter_profily_bez_duplicity.Length - 1
                    ReDim Preserve Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1 + 1)
                    Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1) = Form1.UNIVERZALNY_PROFIL(filter_profily_bez_duplicity(b))
                Next b

                ' Rebuilt once after the batch.
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ListBox_riadkovat_zaoblenie_profily.Items.Clear()
                For d = 0 To Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED.Length - 1
                    Form_OPERACIE_RIADKOVAT_ZAOBLENIE.ListBox_riadkovat_zaoblenie_profily.Items.Add(Form1.FORMULAR_OPERACIA_RIADKOVAT_ZAOBLENIE_LISTBOX_ITEMS_ADDED(d).NAZOV)
                Next d

                ' Runs whether or not anything was appended.
                Form_OPERACIE_RIADKOVAT_ZAOBLENIE.OBNOV_INSTRUKCIU_RIADKOVAT_ZAOBLENIE()
            End If
        End If

        ' Reached only when no check failed. Closing raises FormClosing, which clears this
        ' dialog's flags.
        Me.Close()

    End Sub

    ''' <summary>
    ''' This handler is required because DrawMode is OwnerDrawFixed; without it no item text or icon
    ''' would be drawn. An index of -1 arrives when there is no item to draw, such as the empty edit
    ''' area.
    ''' </summary>
    Private Sub ComboBox1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem
        ' Returning before DrawBackground means this handler paints nothing for index -1.
        If e.Index = -1 Then Exit Sub
        ' DrawBackground paints the highlight when the item is selected, so it comes before the
        ' icon and text drawn on top of it.
        e.DrawBackground()
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' The text is read from the array at e.Index, not from the combo item, so what is shown is
        ' the profile's NAZOV even if the item's own text differs.
        Dim n As String = Form1.UNIVERZALNY_PROFIL(e.Index).NAZOV
        ' The icon depends only on START_P_USED of the first element, while the OK checks also
        ' require END_P_USED, so a profile drawn as closed can still be refused as open. The 26 by
        ' 15 icon sits 1 pixel in, and the text starts at 30 so it clears the icon.
        If Form1.UNIVERZALNY_PROFIL(e.Index).POLE_OBJEKTOV(0).START_P_USED = False Then e.Graphics.DrawImage(Form1.PROFIL_NEUZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)
        ' The two Ifs test the False and True states of the same Boolean, so each item gets
        ' exactly one of the two images.
        If Form1.UNIVERZALNY_PROFIL(e.Index).POLE_OBJEKTOV(0).START_P_USED = True Then e.Graphics.DrawImage(Form1.PROFIL_UZATVORENY, e.Bounds.X + 1, e.Bounds.Y + 1, 26, 15)
        ' Using disposes the font after this item is drawn, and a new one is created for each
        ' item.
        Using f As New Font("Courier New", 10)
            ' The icon spans X + 1 to X + 27, so starting the text at X + 30 leaves a 3 pixel gap.
            ' The black stock brush is used whether or not the item is highlighted.
            e.Graphics.DrawString(n, f, Brushes.Black, e.Bounds.X + 30, e.Bounds.Y + 1)
        End Using
    End Sub

    ''' <summary>
    ''' The search text box and the case warning are enabled only while name filtering is on.
    ''' </summary>
    Private Sub CheckBox_definovat_nazvom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_definovat_nazvom.CheckedChanged
        ' Both states are set explicitly, so the controls follow the checkbox whichever way it
        ' changes.
        If Me.CheckBox_definovat_nazvom.Checked Then
            Me.TextBox_hladany_retazec.Enabled = True
            Me.Label_upozornenie.Enabled = True
            ' Visible changes together with Enabled, so the warning is hidden entirely while name
            ' filtering is off.
            Me.Label_upozornenie.Visible = True

        ElseIf Not Me.CheckBox_definovat_nazvom.Checked Then
            ' Disabling the text box keeps its text, so turning name filtering back on reuses the
            ' earlier search string. Button1_Click reads that text only in name mode.
            Me.TextBox_hladany_retazec.Enabled = False
            Me.Label_upozornenie.Enabled = False
            Me.Label_upozornenie.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Replaces the designer's Slovak captions with the current translation strings from Form1. The
    ''' OK button gets the "add" caption.
    ''' </summary>
    Sub PREKLAD_LIST_PROFILOV()
        ' There is no Handles clause, so the captions change only when other code calls this
        ' method. It reads the Form1 fields at the moment of the call, so later changes to those
        ' fields need another call.
        Me.Text = Form1.PREKLAD_LIST_PROFILOV

        'label
        Me.Label_PROFIL.Text = Form1.PREKLAD_LIST_PROFILOV_LABEL_PROFIL

        'checkbox
        Me.CheckBox_definovat_nazvom.Text = Form1.PREKLAD_LIST_PROFILOV_CHECKBOX_IBA_PROFILY_OBSAHUJUCE_RETAZEC

        'label
        Me.Label_upozornenie.Text = Form1.PREKLAD_LIST_PROFILOV_LABEL_POZOR_NA_MALE_A_VELKE_PISMENA

        'button
        Me.Button_ZRUSIT.Text = Form1.PREKLAD_LIST_PROFILOV_BUTTON_ZRUSIT
        ' Only captions are set here. The message box texts are read from Form1 each time a
        ' message is shown.
        Me.Button_OK.Text = Form1.PREKLAD_LIST_PROFILOV_BUTTON_PRIDAT
    End Sub

    Private Sub TextBox_hladany_retazec_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_hladany_retazec.TextChanged

    End Sub

    Private Sub Form_LIST_PROFILOV_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub
End Class
