' A dialog that previews what Form1.EKVIDISTANTA_LEFT and EKVIDISTANTA_RIGHT produce from a chosen
' input profile, then on OK copies the results into Form1's shared collections. Any change to the
' side checkboxes, either numeric box or the list selection calls OBNOV_INSTRUKCIU_EKVIDISTANTA.
' While Form1.EKVIDISTANTA_FAZA is 1, that method recomputes the left and right outputs, sets
' their _OK flags and redraws. The OK handler reads only those stored outputs and flags, so a
' preview must already have run with the current settings. Closing the form by any route ends in
' Form1.ZRUS_VSETKY_INSTRUKCIE.
Imports System
Imports System.Convert
Imports System.Math
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

Public Class Form_ekvidistanta
    Private Sub Form_ekvidistanta_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Cancel only closes the form; the FormClosed handler then does the clean-up, so nothing
    ''' computed for the preview is copied into Form1's collections.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button_cancel.Click
        Me.Close()
    End Sub

    Private Sub Form_ekvidistanta_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Owner-drawn list row, for example "[3] L[125.50]": the index, then DLZKA_PROFILU to two
    ''' decimals, followed by one of two icons chosen per profile.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_formular_ekvidistanta.DrawItem

        ' Index is -1 when there is no item to draw, and returning here keeps
        ' EKVIDISTANTA_VSTUPNE_PROFILY from being indexed with -1.
        If e.Index = -1 Then Exit Sub

        e.DrawBackground()

        Dim local_text As String
        Dim local_vel As SizeF
        Dim local_S As Integer
        Dim local_nekonecny As Boolean

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        local_text = "[" & e.Index & "]" & _
        " L[" & FormatNumber(Form1.EKVIDISTANTA_VSTUPNE_PROFILY(e.Index).DLZKA_PROFILU, 2) & "]"


        local_vel = New SizeF
        Using local_font As New Font("Courier New", 8)
        local_vel = e.Graphics.MeasureString(local_text, local_font)
        ' The measured text width is used only to place the icon after the text; CInt rounds it,
        ' so 72.6 becomes 73.
        local_S = CInt(local_vel.Width)


        local_nekonecny = False
        ' The icon depends only on the first object of the profile: the infinite-profile icon is
        ' used when both START_P_USED and END_P_USED are true. Every listed profile must therefore
        ' have at least one object.
        If Form1.EKVIDISTANTA_VSTUPNE_PROFILY(e.Index).POLE_OBJEKTOV(0).START_P_USED = True And Form1.EKVIDISTANTA_VSTUPNE_PROFILY(e.Index).POLE_OBJEKTOV(0).END_P_USED = True Then
            local_nekonecny = True
        Else
            local_nekonecny = False
        End If

        e.Graphics.DrawString("[" & e.Index & "]" & _
        " L[" & FormatNumber(Form1.EKVIDISTANTA_VSTUPNE_PROFILY(e.Index).DLZKA_PROFILU, 2) & "]", local_font, Brushes.Black, 0, e.Bounds.Y)
        End Using

        ' The icon is drawn 10 pixels past the text, so a text width of 73 puts it at x = 83 on
        ' the row's Y.
        If local_nekonecny = True Then e.Graphics.DrawImage(Form1.IKONA_NEKONECNY_PROFIL, local_S + 10, e.Bounds.Y)
        If local_nekonecny = False Then e.Graphics.DrawImage(Form1.IKONA_OBYCAJNY_PROFIL, local_S + 10, e.Bounds.Y)



    End Sub

    Private Sub ListBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBox_formular_ekvidistanta.MouseDown

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_ok.Click
        Dim DOCASNE_USECKY_LEFT() As Form1.USECKA
        Dim DOCASNE_KRUZNICE_LEFT() As Form1.KRUH
        Dim DOCASNE_USECKY_RIGHT() As Form1.USECKA
        Dim DOCASNE_KRUNICE_RIGHT() As Form1.KRUH
        Dim j, k, l, m As Integer

        ' The two checkboxes act independently: one adds loose segments and arcs, the other adds
        ' whole profiles, and both may run on one OK.
        If CheckBox_vlozit_usecky_a_obluky.Checked = True Then
            ' The _OK flag is true only if the last recompute ran with this side checked, so an
            ' output computed earlier and then unchecked is never used.
            If CheckBox_LEFT.Checked = True And Form1.EKVIDISTANTA_VYSTUP_LEFT_OK = True Then
                DOCASNE_USECKY_LEFT = Form1.EXTRAHUJ_USECKY_Z_PROFULU(Form1.EKVIDISTANTA_VYSTUP_LEFT.POLE_OBJEKTOV)
                DOCASNE_KRUZNICE_LEFT = Form1.EXTRAHUJ_KRUZNICE_Z_PROFULU(Form1.EKVIDISTANTA_VYSTUP_LEFT.POLE_OBJEKTOV)
                ' Every extracted segment, and below every arc, is renamed from TextBox_nazov and
                ' set to blue, width 1 and solid before it is handed to Form1.
                For k = 0 To DOCASNE_USECKY_LEFT.Length - 1
                    DOCASNE_USECKY_LEFT(k).NAZOV = TextBox_nazov.Text
                    DOCASNE_USECKY_LEFT(k).FARBA = Color.Blue
                    DOCASNE_USECKY_LEFT(k).Hrubka_Ciary = 1
                    DOCASNE_USECKY_LEFT(k).Typ_Ciary = Drawing2D.DashStyle.Solid
                Next
                For l = 0 To DOCASNE_KRUZNICE_LEFT.Length - 1
                    DOCASNE_KRUZNICE_LEFT(l).nazov = TextBox_nazov.Text
                    DOCASNE_KRUZNICE_LEFT(l).farba_ciary = Color.Blue
                    DOCASNE_KRUZNICE_LEFT(l).hrubka_ciary = 1
                    DOCASNE_KRUZNICE_LEFT(l).typ_ciary = Drawing2D.DashStyle.Solid

                Next
                If CheckBox_LEFT.Checked = True Then
                    ' The styled copies go to Form1's append methods, which attach them to its
                    ' line and circle collections.
                    Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(DOCASNE_USECKY_LEFT)
                    Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(DOCASNE_KRUZNICE_LEFT)
                End If
            End If

            ' The right side follows the same steps as the left, using the right output and its
            ' own flag.
            If CheckBox_RIGHT.Checked = True And Form1.EKVIDISTANTA_VYSTUP_RIGHT_OK = True Then
                DOCASNE_USECKY_RIGHT = Form1.EXTRAHUJ_USECKY_Z_PROFULU(Form1.EKVIDISTANTA_VYSTUP_RIGHT.POLE_OBJEKTOV)
                DOCASNE_KRUNICE_RIGHT = Form1.EXTRAHUJ_KRUZNICE_Z_PROFULU(Form1.EKVIDISTANTA_VYSTUP_RIGHT.POLE_OBJEKTOV)

                For m = 0 To DOCASNE_USECKY_RIGHT.Length - 1
                    DOCASNE_USECKY_RIGHT(m).NAZOV = TextBox_nazov.Text
                    DOCASNE_USECKY_RIGHT(m).FARBA = Color.Blue
                    DOCASNE_USECKY_RIGHT(m).Hrubka_Ciary = 1
                    DOCASNE_USECKY_RIGHT(m).Typ_Ciary = Drawing2D.DashStyle.Solid
                Next
                For j = 0 To DOCASNE_KRUNICE_RIGHT.Length - 1
                    DOCASNE_KRUNICE_RIGHT(j).nazov = TextBox_nazov.Text
                    DOCASNE_KRUNICE_RIGHT(j).farba_ciary = Color.Blue
                    DOCASNE_KRUNICE_RIGHT(j).hrubka_ciary = 1
                    DOCASNE_KRUNICE_RIGHT(j).typ_ciary = Drawing2D.DashStyle.Solid
                Next
                If CheckBox_RIGHT.Checked = True Then
                    Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(DOCASNE_USECKY_RIGHT)
                    Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(DOCASNE_KRUNICE_RIGHT)
                End If
            End If
        End If


        If CheckBox_tvoriť_profily.Checked = True Then
            If CheckBox_LEFT.Checked = True And Form1.EKVIDISTANTA_VYSTUP_LEFT_OK = True Then
                ' The profile array grows by one, and the new last slot takes the computed output.
                ' For example, an upper bound of 4 becomes 5, and slot 5 is filled.
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL) + 1)
                Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL)) = Form1.EKVIDISTANTA_VYSTUP_LEFT
                ' The name is replaced by one from NOVY_NAZOV_PROFILU, built from "EKV_LEFT" or
                ' "EKV_RIGHT".
                Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL)).NAZOV = Form1.NOVY_NAZOV_PROFILU("EKV_LEFT")
            End If


            If CheckBox_RIGHT.Checked = True And Form1.EKVIDISTANTA_VYSTUP_RIGHT_OK = True Then
                ReDim Preserve Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL) + 1)
                Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL)) = Form1.EKVIDISTANTA_VYSTUP_RIGHT
                Form1.UNIVERZALNY_PROFIL(UBound(Form1.UNIVERZALNY_PROFIL)).NAZOV = Form1.NOVY_NAZOV_PROFILU("EKV_RIGHT")
            End If
        End If


        ' A history entry is recorded on every OK, even when neither option was checked, before
        ' the form closes.
        Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_EKVIDISTANTA)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggling a side recomputes at once, so its _OK flag always matches the checkbox state.
    ''' </summary>
    Private Sub CheckBox_RIGHT_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_RIGHT.CheckedChanged
        OBNOV_INSTRUKCIU_EKVIDISTANTA()

    End Sub

    Private Sub CheckBox_LEFT_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_LEFT.CheckedChanged
        OBNOV_INSTRUKCIU_EKVIDISTANTA()
    End Sub

    ''' <summary>
    ''' Each change to either numeric value triggers a full recompute and redraw of both checked
    ''' sides.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_odsadenie.ValueChanged

        OBNOV_INSTRUKCIU_EKVIDISTANTA()


    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_min_r_in_roh.ValueChanged

        OBNOV_INSTRUKCIU_EKVIDISTANTA()
    End Sub

    Private Sub NumericUpDown1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_odsadenie.KeyPress
        ' Keys typed into the numeric boxes go through Form1's shared numeric keypress routine.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_min_r_in_roh.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Hovering over the dialog raises it above the other windows.
    ''' </summary>
    Private Sub Form_ekvidistanta_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        Me.BringToFront()
    End Sub

    Public Sub ListBox_formular_ekvidistanta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox_formular_ekvidistanta.SelectedIndexChanged
        OBNOV_INSTRUKCIU_EKVIDISTANTA()
    End Sub

    ''' <summary>
    ''' Recomputes the preview from the current dialog state and stores it in Form1's shared fields
    ''' for drawing and for the OK handler.
    ''' </summary>
    Public Sub OBNOV_INSTRUKCIU_EKVIDISTANTA()
        ' Outside phase 1 nothing is recomputed, and the stored outputs and flags keep their
        ' previous values.
        If Form1.EKVIDISTANTA_FAZA = 1 Then
            ' The selected index is stored on Form1 and then used to choose the input profile for
            ' both sides.
            Form1.EKVIDISTANTA_LISTBOX_SELECTED_INDEX = Me.ListBox_formular_ekvidistanta.SelectedIndex
            If Me.CheckBox_LEFT.Checked = True Then
                ' Both sides are given the same two numeric values and differ only in the function
                ' called and the tag "EKV_L" or "EKV_R".
                Form1.EKVIDISTANTA_VYSTUP_LEFT = Form1.EKVIDISTANTA_LEFT(Form1.EKVIDISTANTA_VSTUPNE_PROFILY(Form1.EKVIDISTANTA_LISTBOX_SELECTED_INDEX), ToDouble(Me.NumericUpDown_odsadenie.Value), ToDouble(Me.NumericUpDown_min_r_in_roh.Value), "EKV_L")
                Form1.EKVIDISTANTA_VYSTUP_LEFT_OK = True
            Else
                ' Clearing the flag when a side is unchecked stops OK from adding an output left
                ' over from an earlier recompute.
                Form1.EKVIDISTANTA_VYSTUP_LEFT_OK = False
            End If

            If Me.CheckBox_RIGHT.Checked = True Then
                Form1.EKVIDISTANTA_VYSTUP_RIGHT = Form1.EKVIDISTANTA_RIGHT(Form1.EKVIDISTANTA_VSTUPNE_PROFILY(Form1.EKVIDISTANTA_LISTBOX_SELECTED_INDEX), ToDouble(Me.NumericUpDown_odsadenie.Value), ToDouble(Me.NumericUpDown_min_r_in_roh.Value), "EKV_R")
                Form1.EKVIDISTANTA_VYSTUP_RIGHT_OK = True
            Else
                Form1.EKVIDISTANTA_VYSTUP_RIGHT_OK = False
            End If
            ' The main form is redrawn so the new outputs appear as a preview.
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Form_ekvidistanta_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' This runs after both OK and Cancel and clears Form1's instructions, so any preview state
        ' ends when the dialog closes.
        Form1.ZRUS_VSETKY_INSTRUKCIE()

    End Sub

End Class
