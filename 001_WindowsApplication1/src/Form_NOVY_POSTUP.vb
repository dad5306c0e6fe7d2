''' <summary>
''' Collects a name and a chosen zero point, then appends a new procedure to Form1.POSTUP with an
''' empty OPERACIE_FREZA list. After that it closes itself and rebuilds and shows Form_POSTUP with
''' that list. Which branch of the OK handler runs depends on three Form1 state flags: phase 0 with
''' both flags False for the first addition, or phase 1 with both True for later ones. Both branches
''' end by setting the flags to phase 1. Every way of closing the dialog passes through FormClosing,
''' which calls Form1.ZRUS_INSTRUKCIU_NOVY_POSTUP.
''' </summary>
Public Class Form_NOVY_POSTUP

    ''' <summary>
    ''' Cancel only closes the form; Form1's cleanup still runs through the FormClosing handler.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    Private Sub Form_NOVY_POSTUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Raised for every close, including the Me.Close calls in the OK branches, so Form1's cleanup
    ''' runs however the dialog is dismissed.
    ''' </summary>
    Private Sub Form_NOVY_POSTUP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Form1.ZRUS_INSTRUKCIU_NOVY_POSTUP()

    End Sub

    ''' <summary>
    ''' If the three flags match neither branch, for example phase 1 with a False flag, the click
    ''' does nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        'LEN PRVY NOVY POSTUP PRIDANIE 
        If Form1.FORMULAR_POSTUP_FAZA = 0 And Form1.FORMULAR_POSTUP = False And Form1.FORMULAR_POSTUP_ZOBRAZENY = False Then

            ' The combo index is used directly as an index into Form1.NULOVY_BOD, so the combo's
            ' items must follow that array's order.
            If ComboBox1.SelectedIndex = -1 Then
                MsgBox(Form1.PREKLAD_NOVY_OBRABACI_POSTUP_MSG_NIEJE_VYBER_NUL_BOD)
                Exit Sub
            End If

            ' Guards the indexing below when no zero points exist; it shows the same message as
            ' the empty-selection case.
            If Form1.NULOVY_BOD.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_NOVY_OBRABACI_POSTUP_MSG_NIEJE_VYBER_NUL_BOD)
                Exit Sub
            End If


            ' Grows the array by one while keeping existing entries: a length of 2 becomes 3, and
            ' the new entry is at index 2. POSTUP must already be an array, possibly empty, or
            ' reading Length throws.
            ReDim Preserve Form1.POSTUP(Form1.POSTUP.Length - 1 + 1)
            Form1.POSTUP(Form1.POSTUP.Length - 1).NAZOV_POSTUPU = TextBox_nazov_postupu.Text

            Form1.POSTUP(Form1.POSTUP.Length - 1).NUL_BOD = Form1.NULOVY_BOD(ComboBox1.SelectedIndex)

            ' An upper bound of -1 gives a zero-length array, so later code that loops over the
            ' operations sees no items rather than Nothing.
            ReDim Preserve Form1.POSTUP(Form1.POSTUP.Length - 1).OPERACIE_FREZA(-1)

            Me.Close()
            Form1.ZRUS_INSTRUKCIU_NOVY_POSTUP()

            ' Rebuilt from scratch so each combo index equals the POSTUP index of the same
            ' procedure.
            Form_POSTUP.ComboBox_POSTUP.Items.Clear()
            For i = 0 To Form1.POSTUP.Length - 1
                Form_POSTUP.ComboBox_POSTUP.Items.Add(Form1.POSTUP(i).NAZOV_POSTUPU)
            Next

            Form_POSTUP.Panel_IKONA_NUL_BOD.BackgroundImage = Form1.POSTUP_NUL_BOD
            Form_POSTUP.Panel_nastroj_vrtak.BackgroundImage = Form1.TOOL_VR
            Form_POSTUP.Panel_nastroj_freza.BackgroundImage = Form1.TOOL_FR
            Form_POSTUP.Panel_nastroj_T_fr.BackgroundImage = Form1.TOOL_FR_T
            Form_POSTUP.Panel_nastroj_FR_ZAV.BackgroundImage = Form1.TOOL_FR_ZAV
            Form_POSTUP.Panel_nastroj_POLOTOVAR.BackgroundImage = Form1.TOOL_POLOTOVAR
            Form_POSTUP.Panel_nastroj_ZAVITNIK.BackgroundImage = Form1.TOOL_ZAVITNIK

            ' With a zero border and a hover colour equal to the back colour, these buttons show
            ' only their image and no hover highlight; only the first-addition branch sets this.
            Form_POSTUP.Button_up_arrow.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_up_arrow.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_up_arrow.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_up_arrow.BackColor
            Form_POSTUP.Button_up_arrow.BackgroundImage = Form1.POSTUP_UP_ARROW
            Form_POSTUP.Button_down_arrow.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_down_arrow.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_down_arrow.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_down_arrow.BackColor
            Form_POSTUP.Button_down_arrow.BackgroundImage = Form1.POSTUP_DOWN_ARROW

            Form_POSTUP.Button_delete_item.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_delete_item.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_delete_item.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_delete_item.BackColor
            Form_POSTUP.Button_delete_item.BackgroundImage = Form1.POSTUP_DELETE_ITEM
            Form_POSTUP.Button_copy_item.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_copy_item.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_copy_item.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_copy_item.BackColor
            Form_POSTUP.Button_copy_item.BackgroundImage = Form1.POSTUP_COPY_ITEM

            ' Selects the first procedure, not the new one; index 0 always exists because an entry
            ' was just appended.
            Form_POSTUP.ComboBox_POSTUP.SelectedIndex = 0

            ' Moving to phase 1 with both flags True routes the next OK click into the second
            ' branch.
            Form1.FORMULAR_POSTUP = True
            Form1.FORMULAR_POSTUP_FAZA = 1
            Form1.FORMULAR_POSTUP_ZOBRAZENY = True

            Dim pozicia As New Point
            ' Offsets Form_POSTUP from Form1's top-left corner; with Form1 at (100, 50) it opens
            ' at (300, 300).
            pozicia.X = Form1.Location.X + 200
            pozicia.Y = Form1.Location.Y + 250
            Form_POSTUP.Location = New Point(pozicia)

            ' Translated texts are applied before the form is shown.
            Form1.POSTUP_FORMULAR_PREKLAD()
            Form_POSTUP.Show()
            Exit Sub
        End If
        'LEN PRVY NOVY POSTUP PRIDANIE 

        If Form1.FORMULAR_POSTUP_FAZA = 1 And Form1.FORMULAR_POSTUP = True And Form1.FORMULAR_POSTUP_ZOBRAZENY = True Then
            'CHECK AK NESUPPORTI NOVY NAZOV POSTUPU KTORY UZ BOL NAPR VYTVORENY
            For i = 0 To Form1.POSTUP.Length - 1
                ' Names are compared with the = operator against every existing procedure, and
                ' this runs before the zero-point checks. Only later additions are checked this
                ' way.
                If TextBox_nazov_postupu.Text = Form1.POSTUP(i).NAZOV_POSTUPU Then
                    MsgBox(Form1.PREKLAD_NOVY_OBRABACI_POSTUP_MSG_NAZOV_POSTUPU_UZ_EXISTUJE)
                    Exit Sub
                End If
            Next
            'CHECK AK NESUPPORTI NOVY NAZOV POSTUPU KTORY UZ BOL NAPR VYTVORENY

            If ComboBox1.SelectedIndex = -1 Then
                MsgBox(Form1.PREKLAD_NOVY_OBRABACI_POSTUP_MSG_NIEJE_VYBER_NUL_BOD)
                Exit Sub
            End If

            If Form1.NULOVY_BOD.Length - 1 = -1 Then
                MsgBox(Form1.PREKLAD_NOVY_OBRABACI_POSTUP_MSG_NIEJE_VYBER_NUL_BOD)
                Exit Sub
            End If

            ReDim Preserve Form1.POSTUP(Form1.POSTUP.Length - 1 + 1)
            Form1.POSTUP(Form1.POSTUP.Length - 1).NAZOV_POSTUPU = TextBox_nazov_postupu.Text

            Form1.POSTUP(Form1.POSTUP.Length - 1).NUL_BOD = Form1.NULOVY_BOD(ComboBox1.SelectedIndex)

            ReDim Preserve Form1.POSTUP(Form1.POSTUP.Length - 1).OPERACIE_FREZA(-1)

            Me.Close()
            Form1.ZRUS_INSTRUKCIU_NOVY_POSTUP()

            Form_POSTUP.ComboBox_POSTUP.Items.Clear()
            For i = 0 To Form1.POSTUP.Length - 1
                Form_POSTUP.ComboBox_POSTUP.Items.Add(Form1.POSTUP(i).NAZOV_POSTUPU)
            Next

            Form_POSTUP.Panel_IKONA_NUL_BOD.BackgroundImage = Form1.POSTUP_NUL_BOD
            Form_POSTUP.Panel_nastroj_vrtak.BackgroundImage = Form1.TOOL_VR
            Form_POSTUP.Panel_nastroj_freza.BackgroundImage = Form1.TOOL_FR
            Form_POSTUP.Panel_nastroj_T_fr.BackgroundImage = Form1.TOOL_FR_T
            Form_POSTUP.Panel_nastroj_FR_ZAV.BackgroundImage = Form1.TOOL_FR_ZAV
            Form_POSTUP.Panel_nastroj_POLOTOVAR.BackgroundImage = Form1.TOOL_POLOTOVAR
            Form_POSTUP.Panel_nastroj_ZAVITNIK.BackgroundImage = Form1.TOOL_ZAVITNIK

            ' As in the first branch, the first procedure is selected rather than the new one, and
            ' the button styling is not reapplied.
            Form_POSTUP.ComboBox_POSTUP.SelectedIndex = 0

            Form1.FORMULAR_POSTUP = True
            Form1.FORMULAR_POSTUP_FAZA = 1
            Form1.FORMULAR_POSTUP_ZOBRAZENY = True


            Dim pozicia As New Point
            pozicia.X = Form1.Location.X + 200
            pozicia.Y = Form1.Location.Y + 250
            Form_POSTUP.Location = New Point(pozicia)

            Form1.POSTUP_FORMULAR_PREKLAD()
            Form_POSTUP.Show()
            Exit Sub
        End If
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_nazov_postupu.KeyPress
        ' Key filtering is delegated to Form1's shared handler. Any effect reaches the text box
        ' only through changes made to the passed event-args object, because reassigning e changes
        ' just the local parameter.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub

End Class
