''' <summary>
''' A dialog that edits the shared Form1.ZRAZENIE_HRANY_UDALOST record and previews the result. The
''' seven icon panels choose TYP_HRANY, and the spinners supply UHOL, VELKOST and VELKOST2. Each
''' change goes through ZMENN_ZRAZ_HRANU, which in phase 2 recomputes the outputs from the two input
''' lines with Form1.ZRAZ_HRANU, and then Form1.KRESLIC redraws. OK writes the two trimmed lines
''' back over the originals, appends the third segment and records history. Every way of closing, OK
''' included, ends in Form1.ZRUS_VSETKY_INSTRUKCIE.
''' </summary>
Public Class Form_zraz_hranu

    Private Sub Form_zraz_hranu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Always copies the three spinner values into the shared record, even outside phase 2, so a
    ''' later recompute uses the current settings. The outputs are recomputed only when FAZA is 2,
    ''' because only then are both input lines expected to be set.
    ''' </summary>
    Public Sub ZMENN_ZRAZ_HRANU()
        Form1.ZRAZENIE_HRANY_UDALOST.UHOL = Me.NumericUpDown_ZH_UHOL.Value
        Form1.ZRAZENIE_HRANY_UDALOST.VELKOST = Me.NumericUpDown_ZH_DLZKA.Value
        Form1.ZRAZENIE_HRANY_UDALOST.VELKOST2 = Me.NumericUpDown_ZH_DLZKA2.Value
        'Vykresli nehybne
        If Form1.ZRAZENIE_HRANY_UDALOST.FAZA = 2 Then
            ' All four calls pass the same inputs, and each keeps a different field of the result:
            ' L1 and L2 become the replacements for the two input lines, ZRAZENIE becomes the
            ' third, new segment, and PRIESECIK is stored as the intersection. Button_ok later
            ' reads P1_VYSTUP, P2_VYSTUP and P3_VYSTUP exactly as stored here.
            Form1.ZRAZENIE_HRANY_UDALOST.P1_VYSTUP = Form1.ZRAZ_HRANU(Form1.ZRAZENIE_HRANY_UDALOST.P1_VSTUP.PRIAMKA, Form1.ZRAZENIE_HRANY_UDALOST.P2_VSTUP.PRIAMKA, Form1.ZRAZENIE_HRANY_UDALOST.VELKOST, Form1.ZRAZENIE_HRANY_UDALOST.VELKOST2, Form1.ZRAZENIE_HRANY_UDALOST.UHOL, Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY).L1
            Form1.ZRAZENIE_HRANY_UDALOST.P2_VYSTUP = Form1.ZRAZ_HRANU(Form1.ZRAZENIE_HRANY_UDALOST.P1_VSTUP.PRIAMKA, Form1.ZRAZENIE_HRANY_UDALOST.P2_VSTUP.PRIAMKA, Form1.ZRAZENIE_HRANY_UDALOST.VELKOST, Form1.ZRAZENIE_HRANY_UDALOST.VELKOST2, Form1.ZRAZENIE_HRANY_UDALOST.UHOL, Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY).L2
            Form1.ZRAZENIE_HRANY_UDALOST.P3_VYSTUP = Form1.ZRAZ_HRANU(Form1.ZRAZENIE_HRANY_UDALOST.P1_VSTUP.PRIAMKA, Form1.ZRAZENIE_HRANY_UDALOST.P2_VSTUP.PRIAMKA, Form1.ZRAZENIE_HRANY_UDALOST.VELKOST, Form1.ZRAZENIE_HRANY_UDALOST.VELKOST2, Form1.ZRAZENIE_HRANY_UDALOST.UHOL, Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY).ZRAZENIE
            Form1.ZRAZENIE_HRANY_UDALOST.PRIESECNIK = Form1.ZRAZ_HRANU(Form1.ZRAZENIE_HRANY_UDALOST.P1_VSTUP.PRIAMKA, Form1.ZRAZENIE_HRANY_UDALOST.P2_VSTUP.PRIAMKA, Form1.ZRAZENIE_HRANY_UDALOST.VELKOST, Form1.ZRAZENIE_HRANY_UDALOST.VELKOST2, Form1.ZRAZENIE_HRANY_UDALOST.UHOL, Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY).PRIESECIK
        End If
    End Sub

    ''' <summary>
    ''' Reacts only in phase 2. In any other phase the new angle stays in the spinner alone until
    ''' ZMENN_ZRAZ_HRANU next runs, for example after a panel click.
    ''' </summary>
    Private Sub NumericUpDown_ZH_UHOL_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ZH_UHOL.ValueChanged
        If Form1.ZRAZENIE_HRANY_UDALOST.FAZA = 2 Then
            ZMENN_ZRAZ_HRANU()
            Form1.KRESLIC()
        End If
        
    End Sub

    ''' <summary>
    ''' The seven panel handlers act like a radio group. Each one resets every icon to its plain
    ''' image and gives only itself the _CHECKED image, so exactly one icon looks selected. It then
    ''' sets TYP_HRANY to its own number (1 to 7) and recomputes. Unlike the spinner handlers, panel
    ''' clicks call ZMENN_ZRAZ_HRANU and KRESLIC without checking FAZA.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_1.Click
        Me.Panel_1.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_1_CHECKED
        Me.Panel_2.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_2
        Me.Panel_3.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_3
        Me.Panel_4.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_4
        Me.Panel_5.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_5
        Me.Panel_6.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_6
        Me.Panel_7.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_7

        ' Types 1, 3, 6 and 7 use the angle and one length, so the second length and its label are
        ' disabled.
        Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 1 'Ja tam orezem aj tuto hranu tak
        Me.NumericUpDown_ZH_UHOL.Enabled = True
        Me.NumericUpDown_ZH_DLZKA.Enabled = True
        Me.NumericUpDown_ZH_DLZKA2.Enabled = False
        Me.Label_text_dlzka2.Enabled = False

        ZMENN_ZRAZ_HRANU()
        Form1.KRESLIC()
    End Sub

    'Front poloha
    Private Sub Panel_A_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_2.Click
        Me.Panel_1.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_1
        Me.Panel_2.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_2_CHECKED
        Me.Panel_3.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_3
        Me.Panel_4.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_4
        Me.Panel_5.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_5
        Me.Panel_6.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_6
        Me.Panel_7.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_7
        ' Types 2, 4 and 5 take two lengths instead of an angle, so the angle spinner is disabled
        ' and the second length is enabled.
        Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 2 'Ja tam orezem aj tuto hranu takze: A F
        Me.NumericUpDown_ZH_UHOL.Enabled = False
        Me.NumericUpDown_ZH_DLZKA.Enabled = True
        Me.NumericUpDown_ZH_DLZKA2.Enabled = True
        Me.Label_text_dlzka2.Enabled = True


        ZMENN_ZRAZ_HRANU()
        Form1.KRESLIC()
    End Sub

    'Top poloha
    Private Sub Panel_B_T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_3.Click
        Me.Panel_1.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_1
        Me.Panel_2.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_2
        Me.Panel_3.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_3_CHECKED
        Me.Panel_4.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_4
        Me.Panel_5.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_5
        Me.Panel_6.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_6
        Me.Panel_7.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_7
        Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 3 'b t
        Me.NumericUpDown_ZH_UHOL.Enabled = True
        Me.NumericUpDown_ZH_DLZKA.Enabled = True
        Me.NumericUpDown_ZH_DLZKA2.Enabled = False
        Me.Label_text_dlzka2.Enabled = False

        ZMENN_ZRAZ_HRANU()
        Form1.KRESLIC()
    End Sub

    'Bottom F poloha
    Private Sub Panel_B_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_4.Click
        Me.Panel_1.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_1
        Me.Panel_2.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_2
        Me.Panel_3.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_3
        Me.Panel_4.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_4_CHECKED
        Me.Panel_5.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_5
        Me.Panel_6.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_6
        Me.Panel_7.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_7

        ' Same control layout as type 2: two lengths, no angle.
        Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 4 'b f
        Me.NumericUpDown_ZH_UHOL.Enabled = False
        Me.NumericUpDown_ZH_DLZKA.Enabled = True
        Me.NumericUpDown_ZH_DLZKA2.Enabled = True
        Me.Label_text_dlzka2.Enabled = True


        ZMENN_ZRAZ_HRANU()
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Same phase-2 guard as the angle spinner, here for the first length.
    ''' </summary>
    Private Sub NumericUpDown_ZH_DLZKA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ZH_DLZKA.ValueChanged
        If Form1.ZRAZENIE_HRANY_UDALOST.FAZA = 2 Then
            ZMENN_ZRAZ_HRANU()
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Form_zraz_hranu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Panel_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_5.Click
        Me.Panel_1.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_1
        Me.Panel_2.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_2
        Me.Panel_3.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_3
        Me.Panel_4.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_4
        Me.Panel_5.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_5_CHECKED
        Me.Panel_6.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_6
        Me.Panel_7.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_7
        ' Third of the two-length types, with the same enabled controls as types 2 and 4.
        Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 5 'a f
        Me.NumericUpDown_ZH_UHOL.Enabled = False
        Me.NumericUpDown_ZH_DLZKA.Enabled = True
        Me.NumericUpDown_ZH_DLZKA2.Enabled = True
        Me.Label_text_dlzka2.Enabled = True


        ZMENN_ZRAZ_HRANU()
        Form1.KRESLIC()
    End Sub

    Private Sub Panel_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_6.Click
        Me.Panel_1.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_1
        Me.Panel_2.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_2
        Me.Panel_3.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_3
        Me.Panel_4.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_4
        Me.Panel_5.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_5
        Me.Panel_6.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_6_CHECKED
        Me.Panel_7.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_7
        ' Angle-based type, with the same controls as types 1 and 3.
        Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 6 'a t
        Me.NumericUpDown_ZH_UHOL.Enabled = True
        Me.NumericUpDown_ZH_DLZKA.Enabled = True
        Me.NumericUpDown_ZH_DLZKA2.Enabled = False
        Me.Label_text_dlzka2.Enabled = False

        ZMENN_ZRAZ_HRANU()
        Form1.KRESLIC()
    End Sub

    Private Sub Panel_2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_2.Paint

    End Sub

    ''' <summary>
    ''' Swaps the two input records, index included, so each line still carries its own
    ''' INDEX_V_POLY_USECIEK. After the swap, ZRAZ_HRANU gets the lines in the other order, and on
    ''' OK L1 is written to the former second line's index. Any difference in the result therefore
    ''' depends on how ZRAZ_HRANU treats its first and second argument. Unlike the spinner handlers,
    ''' this runs without a FAZA check.
    ''' </summary>
    Private Sub Panel_OTOC_SMER_HRANA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_OTOC_SMER_HRANA.Click
        Dim AA As Form1.PRIAMKA_A_INDEX
        Dim BB As Form1.PRIAMKA_A_INDEX

        AA = Form1.ZRAZENIE_HRANY_UDALOST.P1_VSTUP
        BB = Form1.ZRAZENIE_HRANY_UDALOST.P2_VSTUP

        Form1.ZRAZENIE_HRANY_UDALOST.P1_VSTUP = BB
        Form1.ZRAZENIE_HRANY_UDALOST.P2_VSTUP = AA
        ZMENN_ZRAZ_HRANU()
        Form1.KRESLIC()
    End Sub

    Private Sub Panel_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_7.Click
        Me.Panel_1.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_1
        Me.Panel_2.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_2
        Me.Panel_3.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_3
        Me.Panel_4.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_4
        Me.Panel_5.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_5
        Me.Panel_6.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_6
        Me.Panel_7.BackgroundImage = Form1.IKONA_ZRAZIT_HRANU_7_CHECKED
        ' Last angle-based type.
        Form1.ZRAZENIE_HRANY_UDALOST.TYP_HRANY = 7
        Me.NumericUpDown_ZH_UHOL.Enabled = True
        Me.NumericUpDown_ZH_DLZKA.Enabled = True
        Me.NumericUpDown_ZH_DLZKA2.Enabled = False
        Me.Label_text_dlzka2.Enabled = False


        ZMENN_ZRAZ_HRANU()
        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' Same phase-2 guard for the second length, which only types 2, 4 and 5 enable.
    ''' </summary>
    Private Sub NumericUpDown_ZH_DLZKA2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ZH_DLZKA2.ValueChanged
        If Form1.ZRAZENIE_HRANY_UDALOST.FAZA = 2 Then
            ZMENN_ZRAZ_HRANU()
            Form1.KRESLIC()
        End If
    End Sub

    ''' <summary>
    ''' Commits only in phase 2, using the outputs last stored by ZMENN_ZRAZ_HRANU rather than
    ''' recomputing them. Whatever the phase, the point marker is cleared and the form is closed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.ZRAZENIE_HRANY_UDALOST.FAZA = 2 Then
            Dim P1 As Form1.USECKA
            Dim P2 As Form1.USECKA
            Dim P3 As Form1.USECKA
            P1 = Form1.ZRAZENIE_HRANY_UDALOST.P1_VYSTUP
            ' Each output is a local copy of the stored structure, so setting ID here leaves
            ' P1_VYSTUP in the shared record unchanged.
            P1.ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO

            P2 = Form1.ZRAZENIE_HRANY_UDALOST.P2_VYSTUP
            P2.ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO

            'Take a sice nechcem prdat nahodne cislo ID unikatne
            Form1.UPRAV_PRIAMKU(P1, Form1.ZRAZENIE_HRANY_UDALOST.P1_VSTUP.INDEX_V_POLY_USECIEK)
            ' Each trimmed line replaces the segment at the index saved with its matching input
            ' line. P1 therefore lands on P1_VSTUP's index, and P2 on P2_VSTUP's index.
            Form1.UPRAV_PRIAMKU(P2, Form1.ZRAZENIE_HRANY_UDALOST.P2_VSTUP.INDEX_V_POLY_USECIEK)

            P3 = Form1.ZRAZENIE_HRANY_UDALOST.P3_VYSTUP
            ' The third segment is wrapped in a one-element array, because
            ' PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK takes an array of segments. Naming the
            ' copy leaves P3_VYSTUP itself unnamed.
            Dim TMP(0) As Form1.USECKA
            TMP(0) = P3
            TMP(0).Nazov = Form1.PREKLAD_ZRAZIT_HRANU_VYSLEDOK_ZRAZENIA
            Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(TMP)

            ' Called after both replacements and the append, so the history step is made only once
            ' all three changes are in place.
            Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_ZRAZIT_HRANU)

        End If
        ' ReDim with an upper bound of -1 leaves ZNACKA_BODU as an empty array; Preserve has
        ' nothing to keep at that size. This runs even when nothing was committed.
        ReDim Preserve Form1.ZNACKA_BODU(-1) 'A vymaze znacku..
        Me.Close()
    End Sub

    Private Sub NumericUpDown_ZH_UHOL_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ZH_UHOL.KeyPress
        ' The three spinners share this Form1 key filter. Reassigning e only changes the local
        ' parameter. Any effect on the keystroke comes from what the function does to the
        ' KeyPressEventArgs object it receives.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_ZH_DLZKA_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ZH_DLZKA.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_ZH_DLZKA2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_ZH_DLZKA2.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Runs on every close, whether from OK, Cancel or the window's own close button. A cancel
    ''' therefore also ends with ZRUS_VSETKY_INSTRUKCIE, but it leaves the lines unchanged, because
    ''' only Button_ok calls UPRAV_PRIAMKU.
    ''' </summary>
    Private Sub Form_zraz_hranu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub
End Class
