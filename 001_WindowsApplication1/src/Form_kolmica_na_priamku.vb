''' <summary>
''' Lets the user build a perpendicular to a segment held by Form1 and preview it before adding it.
''' Every change of a position or direction radio button, or of either numeric field, reruns
''' AKTUALIZUJ_PARAMETRE_PRE_KOLMICU. That method reads the controls, enables only the inputs the
''' chosen mode uses, passes the choice to Form1.KOLMICA, stores the result in
''' Form1.KOLMICA_VYSLEDOK and calls Form1.KRESLIC. All state is shared through the default Form1
''' instance: its selection flag gates the computation. The OK button hands the stored result to
''' Form1, and every way of closing ends in Form1.ZRUS_VSETKY_INSTRUKCIE.
''' </summary>
Public Class Form_kolmica_na_priamku

    Private Sub Form_kolmica_na_priamku_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    'Aktualizovanie všetkých parametrov pre kolmicu na podla načítaných hodnôt
    Public Sub AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()

        ' Until Form1 flags a segment as selected, nothing is computed and the controls keep
        ' whatever enabled state they last had.
        If Form1.KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU_SELEKTOVANA = False Then
            Exit Sub
        Else

            Dim PRIAMKA_PRE_KOLMICU As Form1.USECKA
            PRIAMKA_PRE_KOLMICU = Form1.KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU


            'Načítanie parametrov z formy
            Dim na_zaciatku As Boolean = False
            ' Each position radio sets only its own flag, and the six flags go to Form1.KOLMICA in
            ' this fixed order.
            Dim na_konci As Boolean = False
            Dim v_strede As Boolean = False
            Dim vo_vzdialenosti_od_zac As Boolean = False
            Dim vo_vzdialenosti_od_kon As Boolean = False
            Dim na_suradnici As Boolean = False
            ' Stays -1 if no direction radio is checked; otherwise 0 means side a, 1 side b and 2
            ' both sides.
            Dim smer As Integer = -1

            ' NumericUpDown values are Decimal and are widened to Double here, so a length of 2.5
            ' reaches KOLMICA as 2.5.
            Dim DLZKA_KOLMICE As Double = NumericUpDown_dlzka1.Value
            Dim VZDIALENOST_PRIP_BODU As Double = NumericUpDown_dlzka2.Value

            ' The start, end and middle modes need no extra distance or point, so they disable
            ' both inputs and clear Form1's point mode.
            If RadioButton_na_zaciatku_priamky.Checked = True Then
                na_zaciatku = True
                NumericUpDown_dlzka2.Enabled = False
                Button_ZVOL_BOD.Enabled = False

                Form1.KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU = False
            Else
                na_zaciatku = False
            End If

            If RadioButton_na_konci_priamky.Checked = True Then
                na_konci = True
                NumericUpDown_dlzka2.Enabled = False
                Button_ZVOL_BOD.Enabled = False

                Form1.KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU = False
            Else
                na_konci = False
            End If

            If RadioButton_v_strede_priamky.Checked = True Then
                v_strede = True
                NumericUpDown_dlzka2.Enabled = False
                Button_ZVOL_BOD.Enabled = False
                Form1.KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU = False
            Else
                v_strede = False
            End If

            ' Both distance modes enable NumericUpDown_dlzka2, since VZDIALENOST_PRIP_BODU only
            ' matters for them.
            If RadioButton_vo_vzdialenosti_od_zaciatku.Checked = True Then
                vo_vzdialenosti_od_zac = True
                NumericUpDown_dlzka2.Enabled = True
                Button_ZVOL_BOD.Enabled = False
                Form1.KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU = False
            Else
                vo_vzdialenosti_od_zac = False
            End If

            If RadioButton_vo_vzdialenosti_od_konca.Checked = True Then
                NumericUpDown_dlzka2.Enabled = True
                Button_ZVOL_BOD.Enabled = False
                vo_vzdialenosti_od_kon = True
                Form1.KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU = False
            Else
                vo_vzdialenosti_od_kon = False
            End If

            ' Only the coordinate mode sets Form1's point-mode flag True and enables
            ' Button_ZVOL_BOD. If no position radio is checked at all, these controls and the flag
            ' keep their previous values.
            If RadioButton_do_bodu_na_suradnici.Checked = True Then
                na_suradnici = True
                NumericUpDown_dlzka2.Enabled = False
                Button_ZVOL_BOD.Enabled = True
                Form1.KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU = True
            Else
                na_suradnici = False
            End If

            ' Checked in order a, b, both, so if several were checked the last one wins.
            If RadioButton_smer_a.Checked = True Then
                smer = 0
            End If
            If RadioButton_smer_b.Checked = True Then
                smer = 1
            End If
            If RadioButton_smer_obojstranne.Checked = True Then
                smer = 2
            End If

            ' The result is stored on Form1 rather than returned, so Button_ok can add the latest
            ' preview without recomputing it.
            Form1.KOLMICA_VYSLEDOK = Form1.KOLMICA(PRIAMKA_PRE_KOLMICU, na_zaciatku, na_konci, v_strede, vo_vzdialenosti_od_zac, vo_vzdialenosti_od_kon, na_suradnici, DLZKA_KOLMICE, VZDIALENOST_PRIP_BODU, smer)
            Form1.KRESLIC()

        End If 'zpat ak NIE je priamka pre kolmicu selektovaná
    End Sub


    ''' <summary>
    ''' A radio switch raises CheckedChanged on both the old and the new button, so one click can
    ''' run the update twice. The last run sees the final state.
    ''' </summary>
    Private Sub RadioButton_na_zaciatku_priamky_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_na_zaciatku_priamky.CheckedChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub RadioButton_na_konci_priamky_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_na_konci_priamky.CheckedChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub RadioButton_v_strede_priamky_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_v_strede_priamky.CheckedChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub RadioButton_vo_vzdialenosti_od_zaciatku_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_vo_vzdialenosti_od_zaciatku.CheckedChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub RadioButton_vo_vzdialenosti_od_konca_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_vo_vzdialenosti_od_konca.CheckedChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub RadioButton_do_bodu_na_suradnici_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_do_bodu_na_suradnici.CheckedChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub NumericUpDown_dlzka1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_dlzka1.ValueChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub NumericUpDown_dlzka2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_dlzka2.ValueChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub RadioButton_smer_a_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_smer_a.CheckedChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub RadioButton_smer_b_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_smer_b.CheckedChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub

    Private Sub RadioButton_smer_obojstranne_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_smer_obojstranne.CheckedChanged
        AKTUALIZUJ_PARAMETRE_PRE_KOLMICU()
    End Sub


    ''' <summary>
    ''' Clearing the flag makes every later update exit early until Form1 marks a segment as
    ''' selected again.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button_vyber_priamku.Click
        Form1.KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU_SELEKTOVANA = False
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Puts Form1 into point selection and clears any earlier point choice, regardless of which
    ''' position radio is checked.
    ''' </summary>
    Private Sub Button_ZVOL_BOD_Click(sender As Object, e As EventArgs) Handles Button_ZVOL_BOD.Click
        Form1.KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU_BOD_SELEKTOVNY = False
        Form1.KOLMICA_NA_PRIAMKU_VZHLADOM_KU_BODU = True
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_ok.Click
        ' Without a selected segment, OK does nothing and the form stays open.
        If Form1.KOLMICA_NA_PRIAMKU_USECKA_PRE_KOLMICU_SELEKTOVANA = False Then
            Exit Sub
        End If
        ' An upper bound of 0 gives a one-element array, because the Form1 method takes a list of
        ' segments.
        Dim LISTA_PRIAMOK(0) As Form1.USECKA
        LISTA_PRIAMOK(0) = Form1.KOLMICA_VYSLEDOK
        Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(LISTA_PRIAMOK)
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button_cancel.Click
        Me.Close()
    End Sub

    Private Sub Form_kolmica_na_priamku_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub NumericUpDown_dlzka1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_dlzka1.KeyPress
        ' Whatever the helper sets on the passed object applies to this key press. The returned
        ' value is only stored in the local parameter.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_dlzka2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumericUpDown_dlzka2.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub Form_kolmica_na_priamku_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after OK, Cancel or any other close, so Form1's pending instructions are always
        ' cleared when this form goes away.
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub
End Class
