' Builds an arc from a start point and a centre point that are both held on Form1. Each change to
' either radio-button pair or to the numeric value refreshes a preview. The refresh passes two
' flags, the number and both points to Form1's routine, stores what it returns and asks Form1 to
' redraw, but only once both points are flagged as defined. OK takes the last stored result, gives
' it the reference line's colour, width and style and a new ID, and adds it to Form1's circles.
' Closing the form in any way clears Form1's instructions.
Imports System.Windows.Forms

Public Class Form_obluk_start_bodom_a_stredom

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_urcit_parametre.Click

        ' Clearing both flags and points blocks both the preview and OK until Form1 marks both
        ' points as defined again.
        My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY = False
        My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY = False
        My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD = Nothing
        My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD = Nothing

    End Sub

    Private Sub RadioButton_uhlom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_uhlom.CheckedChanged

        ' Checking one button of a pair unchecks the other, so both handlers usually fire on one
        ' switch. The label follows whichever button is checked, and the preview refreshes once
        ' per event.
        If (RadioButton_uhlom.Checked = True) Then

            Label_typ.Text = My.Forms.Form1.PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_UHLOM

        End If

        If (RadioButton_dlzkou.Checked = True) Then

            Label_typ.Text = My.Forms.Form1.PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_DLZKOV

        End If

        OBNOV_INSTRUKCIU_KRUZNCA_START_BODOM_A_STREDOM()

    End Sub

    Private Sub RadioButton_dlzkou_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_dlzkou.CheckedChanged

        If (RadioButton_uhlom.Checked = True) Then

            Label_typ.Text = My.Forms.Form1.PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_UHLOM

        End If

        If (RadioButton_dlzkou.Checked = True) Then

            Label_typ.Text = My.Forms.Form1.PREKLAD_OBLUK_STREDOM_A_START_BODOM_RADIO_BUTTON_DLZKOV

        End If

        OBNOV_INSTRUKCIU_KRUZNCA_START_BODOM_A_STREDOM()

    End Sub

    Public Sub OBNOV_INSTRUKCIU_KRUZNCA_START_BODOM_A_STREDOM()

        ' Q is True only when RadioButton_dlzkou alone is checked. If neither button is checked it
        ' stays False, and RadioButton_uhlom wins if both are. W is set the same way from the
        ' other pair.
        Dim Q As Boolean = False

        If (RadioButton_dlzkou.Checked = True) Then Q = True
        If (RadioButton_uhlom.Checked = True) Then Q = False

        Dim W As Boolean = False

        If (RadioButton_v_smere_hod_ruc.Checked = True) Then W = True
        If (RadioButton_protismere_hod_ruc.Checked = True) Then W = False


        ' When either flag is False the previous result stays in place and nothing is redrawn.
        If (My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY And My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY) = True Then

            ' NumericUpDown1 holds a Decimal, so CDbl converts it before it is passed to Form1's
            ' routine.
            My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_VYSLEDOK = My.Forms.Form1.KRUZNICA_START_BODOM_A_STREDOM(My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD, My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD, Q, W, CDbl(NumericUpDown1.Value()))
            My.Forms.Form1.KRESLIC()

        End If



    End Sub

    Private Sub RadioButton_v_smere_hod_ruc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_v_smere_hod_ruc.CheckedChanged

        OBNOV_INSTRUKCIU_KRUZNCA_START_BODOM_A_STREDOM()

    End Sub

    Private Sub RadioButton_protismere_hod_ruc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_protismere_hod_ruc.CheckedChanged

        OBNOV_INSTRUKCIU_KRUZNCA_START_BODOM_A_STREDOM()

    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged

        OBNOV_INSTRUKCIU_KRUZNCA_START_BODOM_A_STREDOM()

    End Sub

    Private Sub NumericUpDown1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown1.KeyPress

        ' Any effect on the key comes from what Form1's routine changes on the args object.
        ' Assigning to e only rebinds the local parameter.
        e = My.Forms.Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)

    End Sub

    Private Sub Form_obluk_start_bodom_a_stredom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click

        Me.Close()

    End Sub

    Private Sub Form_obluk_start_bodom_a_stredom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        ' This is the same guard as the preview. Without both points there is no computed result
        ' to commit, so OK does nothing and the form stays open.
        If Not (My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_START_BOD_DEFINOVANY And My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_STRED_BOD_DEFINOVANY) Then Exit Sub

        Dim kr As WindowsApplication1.Form1.KRUH
        kr = My.Forms.Form1.FORMULAR_C_START_BODOM_A_STREDOM_VYSLEDOK

        kr.farba_ciary = My.Forms.Form1.REFERENCNA_CIARA.FARBA
        kr.hrubka_ciary = My.Forms.Form1.REFERENCNA_CIARA.HRUBKA
        kr.ID = My.Forms.Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
        kr.typ_ciary = My.Forms.Form1.REFERENCNA_CIARA.STYL
        kr.nazov = My.Forms.Form1.PREKLAD_OBLUK_STREDOM_A_START_BODOM

        ' The append routine takes an array, so the single circle is wrapped in a one-element
        ' array.
        Dim MKR(0) As WindowsApplication1.Form1.KRUH
        MKR(0) = kr

        My.Forms.Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(MKR)

        ' Closing raises FormClosed, which also clears the instructions after OK.
        Me.Close()

    End Sub

    Private Sub Form_obluk_start_bodom_a_stredom_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' This runs after OK, after Button_zrusit and after the window is closed directly.
        My.Forms.Form1.ZRUS_VSETKY_INSTRUKCIE()

    End Sub

End Class
