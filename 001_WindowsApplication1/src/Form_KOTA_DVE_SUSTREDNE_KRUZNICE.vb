' Collects the inputs for a dimension between two concentric circles (a primary circle, a
' secondary circle and a placement point), all held in shared fields on Form1. Each of three
' buttons clears one input and arms its own _DEFINUJ flag while disarming the other two, so only
' one input is armed at a time; nothing in this form sets the _DEFINOVANY flags to True.
' AKTUALIZUJ_KOTU draws a preview once every input is present. Button4 appends the finished
' dimension to Form1.KOTA, and closing the form resets every shared field and redraws.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Math


Public Class Form_KOTA_DVE_SUSTREDNE_KRUZNICE
    ''' <summary>
    ''' Restarts the choice of the primary circle: it discards the current one and arms only the
    ''' primary flag, so the refresh below draws nothing until a new primary circle is defined.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINUJ = False
        AKTUALIZUJ_KOTU()

    End Sub

    ''' <summary>
    ''' Draws a preview only when Form1 marks this form as active and shown, both circles are
    ''' defined, and a placement is either defined or taken from the mouse. The result goes to the
    ''' _VYSLEDOK field and is never added to KOTA, so nothing is kept; Button4 repeats these checks
    ''' to commit.
    ''' </summary>
    Public Sub AKTUALIZUJ_KOTU()
        Dim NOVA_KOTA As Form1.DVE_SUSTREDNE_KRUZNICE_KOTA_STR

        If Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE And Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_FORMULAR_ZOBRAZENY Then
            If Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINOVANY _
            And Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINOVANY _
            And (Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINOVANY Or CheckBox_pozicia_mysi.Checked) Then

                'zada je primarna , sekundarna K, a bod ktorim ma kota prechadzat
                NOVA_KOTA.PRIMARNA_K = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K
                NOVA_KOTA.SEKUNDARNA_K = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K
                NOVA_KOTA.UMIESTNENIE_P = Nothing
                ' The checkbox picks the placement source: unchecked uses the picked point,
                ' checked uses the current panel position, so a missing picked point does not
                ' block drawing while the box is checked.
                If CheckBox_pozicia_mysi.Checked = False Then NOVA_KOTA.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_BOD
                If CheckBox_pozicia_mysi.Checked = True Then NOVA_KOTA.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU
                Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_VYSLEDOK = Form1.KOTA_DVE_SUSTREDNE_KRUZNICE(NOVA_KOTA.PRIMARNA_K, NOVA_KOTA.SEKUNDARNA_K, NOVA_KOTA.UMIESTNENIE_P) 'aktualizuj kotu na panely

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as Button1, but for the secondary circle: it clears it, arms only its flag and
    ''' refreshes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINUJ = False
        AKTUALIZUJ_KOTU()
    End Sub

    ''' <summary>
    ''' Clears the placement point and arms only its flag. With the mouse checkbox checked, the
    ''' preview still draws from the panel position.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINUJ = False
        AKTUALIZUJ_KOTU()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs however the form closes, whether through Button5, after Button4 commits, or from the
    ''' window frame. It clears both form flags and every input and flag so the next opening starts
    ''' empty, then calls Form1.KRESLIC to redraw.
    ''' </summary>
    Private Sub Form_KOTA_DVE_SUSTREDNE_KRUZNICE_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_FORMULAR_ZOBRAZENY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINOVANY = False
        Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINUJ = False
        Call Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Toggling switches the placement source, so the preview is rebuilt at once.
    ''' </summary>
    Private Sub CheckBox_pozicia_mysi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_pozicia_mysi.CheckedChanged
        AKTUALIZUJ_KOTU()
    End Sub

    ''' <summary>
    ''' Commits the dimension after the same checks as AKTUALIZUJ_KOTU. If Form1 does not mark this
    ''' form as active and shown, it does nothing and shows no message.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim NOVA_KOTA As Form1.DVE_SUSTREDNE_KRUZNICE_KOTA_STR

        If Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE And Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_FORMULAR_ZOBRAZENY Then
            If Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K_DEFINOVANY _
            And Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K_DEFINOVANY _
            And (Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_DEFINOVANY Or CheckBox_pozicia_mysi.Checked) Then

                'zada je primarna , sekundarna K, a bod ktorim ma kota prechadzat
                NOVA_KOTA.PRIMARNA_K = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_PRIMARNA_K
                NOVA_KOTA.SEKUNDARNA_K = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_SEKUNDARNA_K
                NOVA_KOTA.UMIESTNENIE_P = Nothing
                If CheckBox_pozicia_mysi.Checked = False Then NOVA_KOTA.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_DVE_SUSTREDNE_KRUZNICE_UMIESTNENIE_KOTY_BOD
                If CheckBox_pozicia_mysi.Checked = True Then NOVA_KOTA.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU

                ' Grows KOTA by one and keeps existing entries. For example, 0 To 2 becomes 0 To 3
                ' and index 3 is filled. KOTA must already be dimensioned for UBound to work.
                ReDim Preserve Form1.KOTA(0 To UBound(Form1.KOTA) + 1)
                ' Marks the new entry as a two-concentric-circle dimension.
                Form1.KOTA(UBound(Form1.KOTA)).DVE_SUSTREDNE_K_KOTA_JE = True
                Form1.KOTA(UBound(Form1.KOTA)).DVE_SUSTREDNE_K_KOTA.PRIMARNA_K = NOVA_KOTA.PRIMARNA_K
                Form1.KOTA(UBound(Form1.KOTA)).DVE_SUSTREDNE_K_KOTA.SEKUNDARNA_K = NOVA_KOTA.SEKUNDARNA_K
                Form1.KOTA(UBound(Form1.KOTA)).DVE_SUSTREDNE_K_KOTA.UMIESTNENIE_P = NOVA_KOTA.UMIESTNENIE_P
                Form1.KOTA(UBound(Form1.KOTA)).DVE_SUSTREDNE_K_KOTA.GRAFIKA = Form1.KOTA_DVE_SUSTREDNE_KRUZNICE(NOVA_KOTA.PRIMARNA_K, NOVA_KOTA.SEKUNDARNA_K, NOVA_KOTA.UMIESTNENIE_P) 'aktualizuj kotu na panely
                ' Closing fires FormClosing, which clears the shared inputs; this is harmless
                ' because they were copied into KOTA above.
                Me.Close()
            Else
                ' Shown when a circle is undefined, or when no placement point is defined and the
                ' mouse checkbox is unchecked.
                MsgBox("Chybajú vstupné parametre!")
            End If
        End If
    End Sub

    Private Sub Form_KOTA_DVE_SUSTREDNE_KRUZNICE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
