''' <summary>
''' Collects the parameters of one DRAZKA milling operation (tool diameter, Z levels, start and end
''' extensions, variant, side A or B, feeds, speed and name) together with a list of profiles. While
''' the form is open, every preview refresh passes these values and the profiles to
''' Form1.DRAZKA_Z_PROFILU and redraws the result with Form1.KRESLIC. On OK the values are written
''' either to a new operation appended to the procedure selected in Form_POSTUP or, when
''' Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA is set, over the operation at
''' FORMULAR_OPERACIA_DRAZKA_UPRAVA_INDEX. The profile list is shared state in
''' Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED, mirrored item for item by
''' ListBox_drazka_profily. Closing the form resets all of this shared state.
''' </summary>
Public Class Form_OPERACIE_DRAZKA

   ''' <summary>
   ''' Prepares Form_LIST_PROFILOV and shows it. The combo box is rebuilt from
   ''' Form1.UNIVERZALNY_PROFIL in array order, so combo index p names profile p.
   ''' </summary>
   Private Sub Button_pridaj_profil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pridaj_profil.Click
      ' These two Form1 flags are set before the list form is shown, so code that reads them sees
      ' it as open.
      Form1.FORMULAR_LIST_PROFILOV = True
      Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = True
      Form_LIST_PROFILOV.ComboBox1.Items.Clear()

      For p As Integer = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
         Form_LIST_PROFILOV.ComboBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(p).NAZOV)
      Next

      ' Opens the list form offset from this form's corner. For example, if this form is at (100,
      ' 80), the list form goes to (300, 230).
      Dim LOC As New System.Drawing.Point
      LOC.X = Me.Location.X + 200
      LOC.Y = Me.Location.Y + 150
      Form_LIST_PROFILOV.Location = LOC
      Form_LIST_PROFILOV.PREKLAD_LIST_PROFILOV()
      ' Show is modeless, so this handler returns at once and both forms stay usable.
      Form_LIST_PROFILOV.Show()
   End Sub

   Private Sub Form_OPERACIE_DRAZKA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Lets the form's KeyDown handler see Escape before the focused control does.
      Me.KeyPreview = True
   End Sub

   ''' <summary>
   ''' Recomputes the preview from the current form values and redraws it. The output goes into the
   ''' shared Form1.FORMULAR_OPERACIA_DRAZKA_PROFILY_VYSTUP, not into the operation record.
   ''' </summary>
   Public Sub OBNOV_INSTRUKCIU_DRAZKA_POSTUP()

      ' The flag stays False until Form1 has finished loading values into the controls. Until
      ' then, the ValueChanged and CheckedChanged events fired by that loading do no work.
      If Form1.FORMULAR_OPERACIA_DRAZKA_PREMENNE_DOSADENE_DO_FORMULARU = True Then 'kontrola ci sa nezavolalo od neumyselnych zmien hodnot na formulari
         Dim PROFILY_PRE_DRAZKU(-1) As Form1.UNIVERZALNY_PROFIL_STR '' profily ktore budu vystupom do tejto funkcii po jej vyskoceni

         ' The input is the shared profile list itself, the same array that the list box mirrors
         ' and the delete button edits.
         Dim PROFILY_PRE_DRAZKU_VSTUP() As Form1.UNIVERZALNY_PROFIL_STR = Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED
         Dim PRIEMER_NASTROJA As Double = NumericUpDown_priemer_nastroja.Value
         Dim PREDLZIT_START As Double = NumericUpDown_predlzit_start.Value
         Dim PREDLZIT_KONIEC As Double = NumericUpDown_predlzit_koniec.Value
         ' SelectedIndex is held as a Double here and turned back into an Integer by CInt when
         ' passed on. An index of -1 (nothing selected) passes through as -1.
         Dim PREVEDENIE As Double = ComboBox_prevedenie.SelectedIndex
         Dim STRANYA As Boolean = False
         If RadioButton_strana_A.Checked = True Then
            STRANYA = True
         Else
            STRANYA = False
         End If
         Dim STRANYB As Boolean = False
         If RadioButton_strana_B.Checked = True Then
            STRANYB = True
         Else
            STRANYB = False
         End If
         Dim V_kladny_priebeh As Boolean = False
         ' The direction is True only when A is checked and B is not. When B is checked, or
         ' neither is, it stays False.
         If STRANYA = True And STRANYB = False Then V_kladny_priebeh = True
         If STRANYA = False And STRANYB = True Then V_kladny_priebeh = False

         ' The Z levels are gathered in the same five fields that the OK handler later checks with
         ' LEGITIMITA_UROVNI_Z. The preview runs without that check.
         Dim VYSKY_HLBKY As Form1.VYSKY_HLBKY

         VYSKY_HLBKY.PREJAZD = NumericUpDown_prejazd.Value
         VYSKY_HLBKY.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
         VYSKY_HLBKY.START_Z = NumericUpDown_start_hlbka.Value
         VYSKY_HLBKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
         VYSKY_HLBKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value

         ' The computed profiles are stored where the drawing code can read them, and KRESLIC
         ' below repaints with them.
         Form1.FORMULAR_OPERACIA_DRAZKA_PROFILY_VYSTUP = Form1.DRAZKA_Z_PROFILU(PROFILY_PRE_DRAZKU_VSTUP, PRIEMER_NASTROJA, CInt(PREVEDENIE), V_kladny_priebeh, PREDLZIT_START, PREDLZIT_KONIEC, VYSKY_HLBKY)
         ListBox_drazka_profily.Refresh() 'dorobene kvoli obnovenie listboxu z inej funkcie
         Form1.KRESLIC()
      End If

   End Sub

   ''' <summary>
   ''' Removes the selected profile from the shared array and rebuilds the list box from the array,
   ''' so list box index i always names array element i.
   ''' </summary>
   Private Sub Button_zmazaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zmazat.Click
      ' With no selection, SelectedIndex is -1; the message is shown and nothing changes.
      If ListBox_drazka_profily.SelectedIndex <> -1 Then 'test ci je vybrana nejaka hodnota
         ' VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE takes an array of indices and returns a new array,
         ' which replaces the shared list. Here only one index is passed.
         Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED = Form1.VYMAZ_UNIVERZALNY_PROFIL_NA_INDEXE(Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED, New Integer() {ListBox_drazka_profily.SelectedIndex})
         ListBox_drazka_profily.Items.Clear()
         For i As Integer = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1
            ListBox_drazka_profily.Items.Add(Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(i).NAZOV)
         Next
         ' The preview is recomputed after every deletion, so the drawing stops showing the
         ' removed profile.
         OBNOV_INSTRUKCIU_DRAZKA_POSTUP() ' obnovenie kresby presetovania · doplnena aj prekreslenie
      Else
         MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_MSG_VYBER_PROFIL_PRE_ZMAZANIE) 'zle vyplneny/chybajuci parameter z formulara (nie je vybrana ziadna hodnota)
      End If
   End Sub

   ''' <summary>
   ''' Writes the form into Form1.POSTUP. Only one of the two branches below runs, because neither
   ''' branch changes FORMULAR_OPERACIA_DRAZKA_UPRAVA. Both branches refuse an empty profile list
   ''' and invalid Z levels before writing anything.
   ''' </summary>
   Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
      ' False means a new operation is appended to the selected procedure.
      If Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA = False Then
         'hlavicka
         If Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_MSG_CHYBA_PROFIL) : Exit Sub

         ' The five Z values go through LEGITIMITA_UROVNI_Z before any array is resized, so a
         ' rejected input leaves POSTUP unchanged.
         Dim VYSKY_HLBKY As Form1.VYSKY_HLBKY
         VYSKY_HLBKY.PREJAZD = NumericUpDown_prejazd.Value
         VYSKY_HLBKY.START_Z = NumericUpDown_start_hlbka.Value
         VYSKY_HLBKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
         VYSKY_HLBKY.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
         VYSKY_HLBKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value

         ' LEGITIMITA is the pass flag, and RETAZEC_CHYBY carries the text that is shown when it
         ' fails.
         Dim LEGI_CHECK As Form1.LEGITIMITA_UROVNI_Z_STR = Form1.LEGITIMITA_UROVNI_Z(VYSKY_HLBKY)
         If LEGI_CHECK.LEGITIMITA = True Then
            'test prebehol v poriadku
         Else
            LEGI_CHECK = Form1.LEGITIMITA_UROVNI_Z(VYSKY_HLBKY)
            MsgBox(LEGI_CHECK.RETAZEC_CHYBY, MsgBoxStyle.Critical)
            Exit Sub
         End If
         'hlavicka
         Dim POD_INDEX_POSTUPU As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
         ' Grows the operation array of the selected procedure by one, and every following line
         ' writes to the last element. For example, with 3 existing operations the upper bound
         ' becomes 3, giving length 4, and the new entry is index 3.
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length)
         'hlavny typ operacie pre riadiacu jednotku alebo verziu..
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).OPERACIA = 22 'hlavna podoperacia
         ' The new operation starts with an empty BODY array (upper bound -1).
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).BODY(-1)
         ' PLAVAJUCE_CISLO is grown one slot at a time up to upper bound 10, giving 11 values.
         ' Slots: 0 prejazd, 1 start depth, 2 target depth, 3 ubytok per pass, 4 nabeh Z, 5 tool
         ' diameter, 6 posuv, 7 prisuv, 8 extend start, 9 extend end, 10 posuv spat. The edit
         ' branch writes the same indices, so the order must stay the same in both.
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) '10 varibilny
         'plav cisla
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(4) = NumericUpDown_nabeh_Z_do_zaberu.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(5) = NumericUpDown_priemer_nastroja.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(8) = NumericUpDown_predlzit_start.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(9) = NumericUpDown_predlzit_koniec.Value
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10) '10 varibilny
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(10) = NumericUpDown_posuv_spat.Value
         'cele cisla
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(0)
         ' CELE_CISLO(0) holds the variant index and CELE_CISLO(1) holds the spindle speed, so two
         ' integers in all.
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(0) = ComboBox_prevedenie.SelectedIndex
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(1)
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).CELE_CISLO(1) = NumericUpDown_otacky.Value

         ' When neither radio is checked the stored side is False, the same as side B.
         Dim STRANA_A As Boolean = False
         If RadioButton_strana_A.Checked = True Then STRANA_A = True
         If RadioButton_strana_B.Checked = True Then STRANA_A = False

         'prepinace/pomocne info
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(0)
         ' PREPINAC(0) True means side A.
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PREPINAC(0) = STRANA_A

         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).RETAZEC(0)
         ' RETAZEC(0) is the operation name typed by the user.
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).RETAZEC(0) = TextBox_nazov_operacie.Text

         'stvorene profily .Name nazov profila· doplnene prerobene na resize polia z bodmi
         If Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
            ' TVORIACE_PROFILY is emptied and then grown by one per list entry, so it ends up
            ' holding the profile names in list order. For example, two profiles give a length of
            ' 2, with index 0 holding the first name.
            ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            For k As Integer = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1
               ' Each pass grows the array to its current length, which adds exactly one slot at
               ' the end; the next line fills that slot.
               ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length)
               Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(k).NAZOV
            Next
         Else
            ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
         End If

         'stvorene profily .PROFILY z UPfrast
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA.Length - 1).PROFILY = ULOZ_INSTRUKCIU_DRAZKA_POSTUP()
         'kontrola - CAST 2 . vyhodenie hodnot z listboxu pre programovy zasup
         ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(-1)
         ' The generated profiles (PROFILY) have already been computed from the list just above,
         ' and the list has been emptied. Clearing MINI_SIPKA as well removes the preview's
         ' leftover arrays before the form closes. Reversing that order would give
         ' ULOZ_INSTRUKCIU_DRAZKA_POSTUP an empty input.
         ReDim Preserve Form1.MINI_SIPKA(-1)
      End If

      '################################################################################
      'editacia ----------------------------------------------------------------------
      If Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA = True Then

         'test ci su premenne vyplnene-----------------------------------------
         'hlavicka
         If Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1 = -1 Then MsgBox(Form1.PREKLAD_OPERACIA_DRAZKA_MSG_CHYBA_PROFIL) : Exit Sub
         '---------------------------------------------------------------------

         'test ci su parametre vyplnene v poriadku-----------------------------
         Dim POD_INDEX_POSTUPU As Integer = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
         ' The operation being edited is chosen by the index that Form1 set when editing began,
         ' not by the end of the array.
         Dim POD_INDEX_OPERACIE As Integer = Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA_INDEX

         Dim VYSKY_HLBKY As Form1.VYSKY_HLBKY
         VYSKY_HLBKY.PREJAZD = NumericUpDown_prejazd.Value
         VYSKY_HLBKY.START_Z = NumericUpDown_start_hlbka.Value
         VYSKY_HLBKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
         VYSKY_HLBKY.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
         VYSKY_HLBKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value

         Dim LEGI_CHECK As Form1.LEGITIMITA_UROVNI_Z_STR = Form1.LEGITIMITA_UROVNI_Z(VYSKY_HLBKY)
         If LEGI_CHECK.LEGITIMITA = True Then
            'test prebehol v poriadku
         Else
            LEGI_CHECK = Form1.LEGITIMITA_UROVNI_Z(VYSKY_HLBKY)
            MsgBox(LEGI_CHECK.RETAZEC_CHYBY, MsgBoxStyle.Critical)
            Exit Sub
         End If
         '---------------------------------------------------------------------

         '####### hlavicka
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).OPERACIA = 22 'hlavna podoperacia
         ' Writes into the existing record in place. It relies on PLAVAJUCE_CISLO, CELE_CISLO,
         ' PREPINAC and RETAZEC already having the sizes the append branch gives them (11, 2, 1
         ' and 1 slots); only BODY and TVORIACE_PROFILY are resized here.
         ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).BODY(-1)
         ' Same slot layout as the append branch: prejazd, start, target, ubytok, nabeh, diameter,
         ' posuv, prisuv, extend start, extend end, posuv spat.
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(0) = NumericUpDown_prejazd.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(1) = NumericUpDown_start_hlbka.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(2) = NumericUpDown_cielova_hlbka.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(3) = NumericUpDown_ubytok_na_zaber.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(4) = NumericUpDown_nabeh_Z_do_zaberu.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(5) = NumericUpDown_priemer_nastroja.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(6) = NumericUpDown_posuv.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(7) = NumericUpDown_prisuv.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(8) = NumericUpDown_predlzit_start.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(9) = NumericUpDown_predlzit_koniec.Value
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PLAVAJUCE_CISLO(10) = NumericUpDown_posuv_spat.Value
         'cele cisla
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).CELE_CISLO(0) = ComboBox_prevedenie.SelectedIndex
         'prepinace/pomocne info
         If RadioButton_strana_A.Checked = True Then Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PREPINAC(0) = True
         ' Together with the line before, PREPINAC(0) is overwritten only when one radio is
         ' checked. If neither is checked, the previously stored side is kept, unlike the append
         ' branch, which stores False.
         If RadioButton_strana_B.Checked = True Then Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PREPINAC(0) = False
         'retazce
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).RETAZEC(0) = TextBox_nazov_operacie.Text

         'stvorene profily .Name nazov profila· doplnene prerobene na resize polia z bodmi
         If Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1 > -1 Then
            ' The names are rebuilt from scratch, so removed profiles disappear from the record
            ' and the count always equals the current list length.
            ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).TVORIACE_PROFILY(-1)
            For k As Integer = 0 To Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED.Length - 1
               ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).TVORIACE_PROFILY(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).TVORIACE_PROFILY.Length)
               Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).TVORIACE_PROFILY(Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).TVORIACE_PROFILY.Length - 1) = Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(k).NAZOV
            Next
         Else
            ReDim Preserve Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).TVORIACE_PROFILY(-1)
         End If

         'cele cisla
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).CELE_CISLO(0) = ComboBox_prevedenie.SelectedIndex
         ' After this, PROFILY is recomputed from the shared list and only then is the list
         ' emptied. That order is required because ULOZ_INSTRUKCIU_DRAZKA_POSTUP reads the list.
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).CELE_CISLO(1) = NumericUpDown_otacky.Value
         'stvorene profily .PROFILY z UPfrast
         Form1.POSTUP(POD_INDEX_POSTUPU).OPERACIE_FREZA(POD_INDEX_OPERACIE).PROFILY = ULOZ_INSTRUKCIU_DRAZKA_POSTUP()

         'kontrola - CAST 2 . vyhodenie hodnot z listboxu pre programovy zasup
         ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(-1)

      End If

      'zobrazenie fraz v hlavnom programe kvoli zmenam z menu drazky
      Form1.OBNOV_LISTBOX_POSTUP()
      ' Closing also runs FormClosing, which clears the remaining shared state and redraws without
      ' the preview.
      Me.Close()
   End Sub

   ''' <summary>
   ''' Computes the same DRAZKA profiles as OBNOV_INSTRUKCIU_DRAZKA_POSTUP from the same controls
   ''' and shared list. It returns them for storage in the operation instead of putting them in the
   ''' preview output. It ignores the preload flag and does not redraw.
   ''' </summary>
   Public Function ULOZ_INSTRUKCIU_DRAZKA_POSTUP() As Form1.UNIVERZALNY_PROFIL_STR()

      Dim PROFILY_PRE_DRAZKU(-1) As Form1.UNIVERZALNY_PROFIL_STR '' profily ktore budu vystupom do tejto funkcii po jej vyskoceni
      Dim PROFILY_PRE_DRAZKU_VSTUP() As Form1.UNIVERZALNY_PROFIL_STR = Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED
      Dim PRIEMER_NASTROJA As Double = NumericUpDown_priemer_nastroja.Value
      Dim PREDLZIT_START As Double = NumericUpDown_predlzit_start.Value
      Dim PREDLZIT_KONIEC As Double = NumericUpDown_predlzit_koniec.Value
      ' Here the variant index is an Integer and goes to DRAZKA_Z_PROFILU without conversion.
      Dim PREVEDENIE As Integer = ComboBox_prevedenie.SelectedIndex
      Dim STRANYA As Boolean = False
      If RadioButton_strana_A.Checked = True Then
         STRANYA = True
      Else
         STRANYA = False
      End If
      Dim STRANYB As Boolean = False
      If RadioButton_strana_B.Checked = True Then
         STRANYB = True
      Else
         STRANYB = False
      End If
      Dim V_kladny_priebeh As Boolean = False
      ' The direction flag follows the same rule as in the preview: True only for A checked and B
      ' unchecked.
      If STRANYA = True And STRANYB = False Then V_kladny_priebeh = True
      If STRANYA = False And STRANYB = True Then V_kladny_priebeh = False

      Dim VYSKY_HLBKY As Form1.VYSKY_HLBKY

      VYSKY_HLBKY.PREJAZD = NumericUpDown_prejazd.Value
      VYSKY_HLBKY.Z_DO_ZABERU = NumericUpDown_nabeh_Z_do_zaberu.Value
      VYSKY_HLBKY.START_Z = NumericUpDown_start_hlbka.Value
      VYSKY_HLBKY.CIELOVA_Z = NumericUpDown_cielova_hlbka.Value
      VYSKY_HLBKY.UBYTOK_NA_ZABER = NumericUpDown_ubytok_na_zaber.Value

      ' If the shared list is empty, the input array has no elements; the OK handler rejects that
      ' case before calling this.
      PROFILY_PRE_DRAZKU = Form1.DRAZKA_Z_PROFILU(PROFILY_PRE_DRAZKU_VSTUP, PRIEMER_NASTROJA, PREVEDENIE, V_kladny_priebeh, PREDLZIT_START, PREDLZIT_KONIEC, VYSKY_HLBKY)
      Return PROFILY_PRE_DRAZKU

   End Function

   ''' <summary>
   ''' The variant, the two side radios and the two extension fields redraw the preview as they
   ''' change.
   ''' </summary>
   Private Sub ComboBox_prevedenie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_prevedenie.SelectedIndexChanged
      OBNOV_INSTRUKCIU_DRAZKA_POSTUP()
   End Sub

   ''' <summary>
   ''' Switching sides raises CheckedChanged on both radios, so the preview is recomputed twice for
   ''' one click.
   ''' </summary>
   Private Sub RadioButton_strana_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_A.CheckedChanged
      OBNOV_INSTRUKCIU_DRAZKA_POSTUP()
   End Sub

   Private Sub RadioButton_strana_B_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_strana_B.CheckedChanged
      OBNOV_INSTRUKCIU_DRAZKA_POSTUP()
   End Sub

   Private Sub NumericUpDown_predlzit_start_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlzit_start.ValueChanged
      OBNOV_INSTRUKCIU_DRAZKA_POSTUP()
   End Sub

   Private Sub NumericUpDown_predlzit_koniec_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_predlzit_koniec.ValueChanged
      OBNOV_INSTRUKCIU_DRAZKA_POSTUP()
   End Sub

   ''' <summary>
   ''' Runs on every close path (OK, Cancel, Escape, window close). It empties the profile list, the
   ''' preview output and MINI_SIPKA, leaves edit mode with index -1, and clears the preload flag.
   ''' The next opening therefore starts clean and the drawing loses the preview. Cancel and Escape
   ''' write nothing to POSTUP.
   ''' </summary>
   Private Sub Form_OPERACIE_DRAZKA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      Form1.FORMULAR_OPERACIA_DRAZKA = False
      Form1.FORMULAR_OPERACIA_DRAZKA_FORMULAR_ZOBRAZENY = False
      ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_LISTBOX_ITEMS_ADDED(-1)
      ReDim Preserve Form1.FORMULAR_OPERACIA_DRAZKA_PROFILY_VYSTUP(-1)
      Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA = False
      Form1.FORMULAR_OPERACIA_DRAZKA_UPRAVA_INDEX = -1
      ReDim Preserve Form1.MINI_SIPKA(-1)
      ' Cleared before the redraw, so later value changes cannot recompute a preview until Form1
      ' marks the form as filled again.
      Form1.FORMULAR_OPERACIA_DRAZKA_PREMENNE_DOSADENE_DO_FORMULARU = False
      Form1.KRESLIC()
   End Sub

   Private Sub NumericUpDown_otacky_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_otacky.ValueChanged
   End Sub

   ''' <summary>
   ''' Closes without saving; FormClosing discards the edited list.
   ''' </summary>
   Private Sub Button_ZRUSIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZRUSIT.Click
      Me.Close()

   End Sub

   Private Sub NumericUpDown_priemer_nastroja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_priemer_nastroja.ValueChanged
   End Sub

   ''' <summary>
   ''' e is passed ByVal, so assigning to it only replaces the local reference. Any filtering
   ''' reaches the control only through changes the helper makes to the event object passed in.
   ''' </summary>
   Private Sub NumericUpDown_priemer_nastroja_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_priemer_nastroja.KeyPress
      e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
   End Sub

   Private Sub NumericUpDown_otacky_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_otacky.KeyPress
      e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
   End Sub

   Private Sub NumericUpDown_posuv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv.KeyPress
      e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
   End Sub

   Private Sub NumericUpDown_prisuv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_prisuv.KeyPress
      e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
   End Sub

   Private Sub NumericUpDown_posuv_spat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_posuv_spat.KeyPress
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

   Private Sub NumericUpDown_nabeh_Z_do_zaberu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_nabeh_Z_do_zaberu.KeyPress
      e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
   End Sub

   Private Sub NumericUpDown_predlzit_start_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlzit_start.KeyPress
      e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
   End Sub

   Private Sub NumericUpDown_predlzit_koniec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_predlzit_koniec.KeyPress
      e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
   End Sub

   ''' <summary>
   ''' The name text box uses the TEXTBOX variant of the key filter instead of the numeric one.
   ''' </summary>
   Private Sub TextBox_nazov_operacie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_operacie.KeyPress
      e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
   End Sub

   ''' <summary>
   ''' Escape acts like Cancel; KeyPreview set in Load lets the form see it whichever control has
   ''' focus.
   ''' </summary>
   Private Sub Form_OPERACIE_DRAZKA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      If e.KeyCode = Keys.Escape Then
         Me.Close()
      End If

   End Sub

End Class
