''' <summary>
''' Dialog listing semi-finished parts in ComboBox1, whose Ok button acts according to the mode
''' string that Form1 sets in FORMULAR_LIST_POLOTOVAROV_RETAZEC_VSTUPU before opening it. In the
''' new-step mode it appends a milling operation with code 100 to the process selected in
''' Form_POSTUP, stores the chosen part's name in it and refreshes Form1's process list. In the edit
''' mode it hands the selection to UPRAV_POLOTOVAR, which fills Form_POLOTOVAR and sets Form1's edit
''' flags. All shared state lives on Form1, and closing the dialog clears its shown flag there.
''' </summary>
Public Class Form_LIST_POLOTOVAROV

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Form_LIST_POLOTOVAROV_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close path (Button2, the Ok branches and the window's close box), so
        ' Form1's shown flag is always reset.
        Form1.FORMULAR_LIST_POLOTOVAROV_FORMULAR_ZOBRAZENY = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.SelectedIndex = -1 Then
            MsgBox("Vyber polotovar.")
            Exit Sub
        End If
        ' If the mode string matches neither value, Ok does nothing and the dialog stays open.
        If Form1.FORMULAR_LIST_POLOTOVAROV_RETAZEC_VSTUPU = "NOVY_POLOTOVAR_DO_POSTUPU" Then
            Dim i As Integer

            ' Requires a process selected in Form_POSTUP, since index -1 would fail on
            ' Form1.POSTUP(i).
            i = Form_POSTUP.ComboBox_POSTUP.SelectedIndex
            ' ReDim to the current Length adds one slot, so 3 operations (0 to 2) become 4 and
            ' Length - 1 below addresses the new one at index 3.
            ReDim Preserve Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length)
            Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).OPERACIA = 100

            ' Upper bound -1 gives empty arrays with Length 0 rather than Nothing.
            ReDim Preserve Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).BODY(-1)
            ReDim Preserve Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).CELE_CISLO(-1)
            ReDim Preserve Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).PLAVAJUCE_CISLO(-1)
            ReDim Preserve Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).PROFILY(-1)
            ReDim Preserve Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).TVORIACE_PROFILY(-1)
            Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).CHLADENIE = Nothing
            ReDim Preserve Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).PREPINAC(-1)
            ' RETAZEC gets exactly one element, which holds the chosen part's name.
            ReDim Preserve Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).RETAZEC(0)
            Form1.POSTUP(i).OPERACIE_FREZA(Form1.POSTUP(i).OPERACIE_FREZA.Length - 1).RETAZEC(0) = Form1.POLOTOVAR(ComboBox1.SelectedIndex).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU
            Form1.OBNOV_LISTBOX_POSTUP()
            Me.Close()
        End If

        If Form1.FORMULAR_LIST_POLOTOVAROV_RETAZEC_VSTUPU = "UPRAVIT_POLOTOVAR_Z_HLAVNEHO_FORMULARA" Then
            If ComboBox1.SelectedIndex = -1 Then
                MsgBox("Nieje vybraný žiaden polotovar!")
                Exit Sub
            End If
            ' This dialog's position is passed so the edit form opens offset from it.
            UPRAV_POLOTOVAR(ComboBox1.SelectedIndex, Me.Location)
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Otvori Form_POLOTOVAR v uprave polotovaru INDEX; volaju ho Ok tohto zoznamu aj dvojklik na
    ''' krok polotovaru vo Form_POSTUP (UMIESTNENIE je okno, od ktoreho sa dialog odsadi).
    ''' </summary>
    Public Sub UPRAV_POLOTOVAR(ByVal INDEX As Integer, ByVal UMIESTNENIE As Point)
        Dim PARAMETRE_POLOTOVARU As Form1.PARAMETRE_POLOTOVARU
        PARAMETRE_POLOTOVARU = Form1.POLOTOVAR(INDEX).VSTUPNE_PARAMETRE_POLOTOVARU

        Form1.DOPLN_DATA_DO_FORMULARU_POLOTOVAR(PARAMETRE_POLOTOVARU)
        ' These flags put Form1 into edit mode for entry INDEX and keep the name it had before
        ' editing.
        Form1.FORMULAR_OPERACIA_POLOTOVAR = True
        Form1.FORMULAR_OPERACIA_POLOTOVAR_FORMULAR_ZOBRAZENY = True
        Form1.FORMULAR_OPERACIA_POLOTOVAR_UPRAVA = True
        Form1.FORMULAR_OPERACIA_POLOTOVAR_UPRAVA_INDEX = INDEX
        Form1.FORMULAR_OPERACIA_POLOTOVAR_LEGITIMNY_VYSLEDOK = True
        Form1.FORMULAR_OPERACIA_POLOTOVAR_RETAZEC_STAREHO = PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU

        Dim p As New Point
        ' The edit form opens offset 200 right and 150 down from the calling window.
        p.X = UMIESTNENIE.X + 200
        p.Y = UMIESTNENIE.Y + 150
        Form_POLOTOVAR.Location = New Point(p)

        ' The option is unchecked and locked while an existing part is being edited.
        Form_POLOTOVAR.CheckBox_nevytvarat_polotovar_iba_geometriu.Checked = False
        Form_POLOTOVAR.CheckBox_nevytvarat_polotovar_iba_geometriu.Enabled = False

        ' Show is non-modal and returns at once, so the caller closes this list while the edit
        ' form stays open.
        Form_POLOTOVAR.Show()
    End Sub

    Private Sub Form_LIST_POLOTOVAROV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
