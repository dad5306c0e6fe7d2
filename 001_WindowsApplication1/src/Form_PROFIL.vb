' Lists the profiles held in Form1.PROFIL, drawing each entry with its index, length and an icon,
' and turns either the selected profile or profiles built by splitting line and arc names with a
' separator string into named universal profiles added to Form1.UNIVERZALNY_PROFIL. Selecting an
' entry stores its index in Form1.PROFIL_LISTBOX_SELEKTOVANY and redraws through Form1.KRESLIC, so
' list positions must match Form1.PROFIL indices. Each successful creation records history before
' the form closes, and the FormClosed handler calls Form1.ZRUS_VSETKY_INSTRUKCIE.
Imports System.Security.Cryptography.MD5
Imports System.Math
Imports System.Media
Imports System.Drawing.Drawing2D

Public Class Form_PROFIL

    Private Sub Form_PROFIL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub Form_PROFIL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The list index is used directly as the index into Form1.PROFIL for drawing; -1 is passed
        ' on when the selection is cleared.
        Form1.PROFIL_LISTBOX_SELEKTOVANY = ListBox1.SelectedIndex
        Form1.KRESLIC()
    End Sub
    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Dim pro As String = ""
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        For i = 0 To Form1.PROFIL(ListBox1.SelectedIndex).POLE_OBJEKTOV.Length - 1
            ' One message box per object of the chosen profile, each built by Form1.INFO_PROFILOV
            ' from the profile index and object index.
            MsgBox(Form1.INFO_PROFILOV(ListBox1.SelectedIndex, i, Form1.PROFIL))
        Next
    End Sub

    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem

        ' Index -1 reaches the handler when there is no item to draw, and Form1.PROFIL(-1) would
        ' fail.
        If e.Index = -1 Then Exit Sub
        e.DrawBackground()
        Dim velkost_LABEL_A As Integer
        Dim je_kruhovy As Boolean = False
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ''NÁZOV PROFILU LABEL
        Dim velkost As SizeF
        Dim string_profil As String
        ' Index 3 with length 12.5 gives the label "[3] L[12.50]".
        string_profil = "[" & e.Index & "] L[" & FormatNumber(Form1.PROFIL(e.Index).DLZKA_PROFILU, 2) & "]"
        velkost = New SizeF
        Using pismo As New Font("Courier New", 8)
        velkost = e.Graphics.MeasureString(string_profil, pismo)
        ' The measured width is stored as an integer so the icon can start 10 pixels to the right
        ' of the label text.
        velkost_LABEL_A = velkost.Width

        ' A profile counts as closed when its first object has both its start and end points used,
        ' which requires at least one object in POLE_OBJEKTOV.
        If Form1.PROFIL(e.Index).POLE_OBJEKTOV(0).START_P_USED And Form1.PROFIL(e.Index).POLE_OBJEKTOV(0).END_P_USED Then
            je_kruhovy = True
        Else
            je_kruhovy = False
        End If
        e.Graphics.DrawString("[" & e.Index & "] L[" & FormatNumber(Form1.PROFIL(e.Index).DLZKA_PROFILU, 2) & "]", pismo, Brushes.Black, 0, e.Bounds.Y)
        End Using

        If je_kruhovy Then
            e.Graphics.DrawImage(Form1.IKONA_NEKONECNY_PROFIL, velkost_LABEL_A + 10, e.Bounds.Y)
        End If
        If je_kruhovy = False Then
            e.Graphics.DrawImage(Form1.IKONA_OBYCAJNY_PROFIL, velkost_LABEL_A + 10, e.Bounds.Y)
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        Dim meno_univerzalneho_profilu As String
        If CheckBox_profili_podla_nazvu.Checked = False Then
            ' An empty PROFIL array has length 0, so its upper bound is -1.
            If Form1.PROFIL.Length - 1 = -1 Then MsgBox(Form1.PREKLAD_PROFIL_NIEJE_VYBRANY_ZIADEN_PROFIL_PRE_OBROBENIE) : Exit Sub
            If ListBox1.SelectedIndex = -1 Then MsgBox(Form1.PREKLAD_PROFIL_NIEJE_VYBRANY_ZIADEN_PROFIL_PRE_OBROBENIE) : Exit Sub
            meno_univerzalneho_profilu = TextBox_nazov_pre_profil.Text
            ' New names must differ from every existing universal profile name.
            For i = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1
                If meno_univerzalneho_profilu = Form1.UNIVERZALNY_PROFIL(i).NAZOV Then
                    MsgBox(Form1.PREKLAD_PROFIL_TENTO_NAZOV_PROFILU_UZ_EXISTUJE)
                    Exit Sub
                End If
            Next
            ' Length - 1 + 1 equals the old length, so the array grows by exactly one slot.
            ReDim Preserve Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1 + 1)
            ' The new last slot gets the profile returned by Form1.LEGITIMIZUJ_PROFIL, and only
            ' then is it given the typed name.
            Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1) = Form1.LEGITIMIZUJ_PROFIL(Form1.PROFIL(ListBox1.SelectedIndex))
            Form1.UNIVERZALNY_PROFIL(Form1.UNIVERZALNY_PROFIL.Length - 1).NAZOV = TextBox_nazov_pre_profil.Text
            Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_PROFIL)
            Me.Close()
        End If

        If CheckBox_profili_podla_nazvu.Checked Then
            If TextBox_separacny_retazec.Text.Length = 0 Then
                MsgBox("Chýba separačný retazec")
                Exit Sub
            End If
            Dim separacny_string As String = TextBox_separacny_retazec.Text
            Dim indexi_usecky() As Integer = Form1.INDEXI_USECIEK_PODLA_NAZVU(separacny_string, Form1.PRIAMKA)
            Dim indexi_kruznice() As Integer = Form1.INDEXI_OBLUKOV_PODLA_NAZVU(separacny_string, Form1.KRUZNICA)
            ' Matching lines and arcs are counted together, so one match of either kind is enough
            ' to continue.
            Dim celkovy_pocet_prvkov As Integer = indexi_usecky.Length + indexi_kruznice.Length
            If celkovy_pocet_prvkov <= 0 Then
                MsgBox("Ziaden výstup")
                Exit Sub
            End If

            'UNIVERZALNY_PROFIL_STR
            Dim univerzalne_profily_generator() As Form1.UNIVERZALNY_PROFIL_STR = Form1.PROFILY_PODLA_RETAZCOV(separacny_string, TextBox_nazov_pre_profil.Text)
            ' The base name from the text box goes to Form1, together with the generated profiles,
            ' for appending to the universal list.
            Form1.PRIPOJ_UNIVERZALNE_PROFILY(univerzalne_profily_generator, TextBox_nazov_pre_profil.Text)
            Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_PROFIL)
            Me.Close()
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_nazov_pre_profil.KeyPress
        ' Key filtering is handled by Form1's shared text box routine.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub
    Private Sub Panel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2.Click
        ' Clicking the panel discards all collected profiles and nodes and resets the creation
        ' phase to 0.
        ListBox1.Items.Clear()
        ListBox1.SelectedIndex = -1
        Form1.TVORBA_UNIVERZALNEHO_PROFILU_FAZA = 0
        Form1.PROFIL_LISTBOX_SELEKTOVANY = -1
        ' Redimensioning to upper bound -1 leaves zero-length arrays, which the Length checks in
        ' Button1_Click treat as empty.
        ReDim Preserve Form1.PROFIL(-1)
        ReDim Preserve Form1.UZLY_PROFILU(-1)
        Form1.KRESLIC()
    End Sub
    Private Sub Form_PROFIL_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Any pending instructions in Form1 are cancelled when the form closes, whether through OK
        ' or Cancel.
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub
    Private Sub TextBox_separacny_retazec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_separacny_retazec.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_TEXTBOX(e)
    End Sub
End Class
