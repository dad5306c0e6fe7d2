''' <summary>
''' Dialog for rounding the corner between two line segments with an arc whose size comes from
''' NumericUpDown1, working on state shared in Form1.ZAOBLENIE_HRANY_UDALOST. Only when that state's
''' FAZA is 2 does changing the value recompute the trimmed segments and arc through
''' Form1.R_MEDZI_USECKAMI and redraw the preview. OK writes both segments back at their stored
''' indices, appends the arc and records a history step. Closing the form by any route then clears
''' Form1's pending instructions.
''' </summary>
Public Class Form_zaobli_hranu

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    Private Sub Form_zaobli_hranu_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Form_zaobli_hranu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Builds the preview from the current size: L1_VYSTUPNA, L2_VYSTUPNA and C are each read from
    ''' a result of R_MEDZI_USECKAMI on the same inputs. Each trimmed segment copies its source's
    ''' name, colour, line style, thickness, ID and anchor, so it can replace that segment in place.
    ''' The arc gets a newly generated ID and KOTVA False.
    ''' </summary>
    Sub ZMENN_ZAOBLI_HRANU()
        With Form1.ZAOBLENIE_HRANY_UDALOST
            .VELKOST = NumericUpDown1.Value
            If .FAZA = 2 Then
                .P1_VYSTUP = Form1.R_MEDZI_USECKAMI(.P1_VSTUP.PRIAMKA, .P2_VSTUP.PRIAMKA, .VELKOST).L1_VYSTUPNA
                .P1_VYSTUP.Nazov = .P1_VSTUP.PRIAMKA.Nazov
                .P1_VYSTUP.FARBA = .P1_VSTUP.PRIAMKA.FARBA
                .P1_VYSTUP.Typ_Ciary = .P1_VSTUP.PRIAMKA.Typ_Ciary
                .P1_VYSTUP.Hrubka_Ciary = .P1_VSTUP.PRIAMKA.Hrubka_Ciary
                .P1_VYSTUP.ID = .P1_VSTUP.PRIAMKA.ID
                .P1_VYSTUP.KOTVA = .P1_VSTUP.PRIAMKA.KOTVA


                .P2_VYSTUP = Form1.R_MEDZI_USECKAMI(.P1_VSTUP.PRIAMKA, .P2_VSTUP.PRIAMKA, .VELKOST).L2_VYSTUPNA
                .P2_VYSTUP.Nazov = .P2_VSTUP.PRIAMKA.Nazov
                .P2_VYSTUP.FARBA = .P2_VSTUP.PRIAMKA.FARBA
                .P2_VYSTUP.Typ_Ciary = .P2_VSTUP.PRIAMKA.Typ_Ciary
                .P2_VYSTUP.Hrubka_Ciary = .P2_VSTUP.PRIAMKA.Hrubka_Ciary
                .P2_VYSTUP.ID = .P2_VSTUP.PRIAMKA.ID
                .P2_VYSTUP.KOTVA = .P2_VSTUP.PRIAMKA.KOTVA

                .C_VYSTUP = Form1.R_MEDZI_USECKAMI(.P1_VSTUP.PRIAMKA, .P2_VSTUP.PRIAMKA, .VELKOST).C
                .C_VYSTUP.nazov = "ZAOBLENY ROH"
                .C_VYSTUP.farba_ciary = .P1_VSTUP.PRIAMKA.FARBA
                .C_VYSTUP.typ_ciary = .P1_VSTUP.PRIAMKA.Typ_Ciary
                .C_VYSTUP.hrubka_ciary = .P1_VSTUP.PRIAMKA.Hrubka_Ciary
                .C_VYSTUP.ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO
                .C_VYSTUP.KOTVA = False
            End If
        End With
    End Sub



    ''' <summary>
    ''' Before phase 2 a value change neither updates the shared state nor redraws.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If Form1.ZAOBLENIE_HRANY_UDALOST.FAZA = 2 Then
            ZMENN_ZAOBLI_HRANU()
            Form1.KRESLIC()
        End If
    End Sub

    ''' <summary>
    ''' The arc's style is re-read from Form1.PRIAMKA at the first segment's index after that
    ''' segment was overwritten. It is wrapped in a one-element array for
    ''' PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        With Form1.ZAOBLENIE_HRANY_UDALOST
            If .FAZA = 2 Then
                Form1.UPRAV_PRIAMKU(.P1_VYSTUP, .P1_VSTUP.INDEX_V_POLY_USECIEK)
                Form1.UPRAV_PRIAMKU(.P2_VYSTUP, .P2_VSTUP.INDEX_V_POLY_USECIEK)
                Dim konstrukčný_kruh_vystup As Form1.KRUH = .C_VYSTUP

                konstrukčný_kruh_vystup.hrubka_ciary = Form1.PRIAMKA(.P1_VSTUP.INDEX_V_POLY_USECIEK).Hrubka_Ciary
                konstrukčný_kruh_vystup.typ_ciary = Form1.PRIAMKA(.P1_VSTUP.INDEX_V_POLY_USECIEK).Typ_Ciary
                konstrukčný_kruh_vystup.farba_ciary = Form1.PRIAMKA(.P1_VSTUP.INDEX_V_POLY_USECIEK).FARBA

                Dim d(0) As Form1.KRUH
                d(0) = konstrukčný_kruh_vystup
                d(0).nazov = Form1.PREKLAD_ZAOBLIT_HRANU_VYSLEDNY_OBLUK_NAZOV

                Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(d)
                Form1.PROCEDURA_VYTVOR_HYSTORIU(Form1.PREKLAD_ZAOBLIT_HRANU)
            End If
            ' Runs in every phase; a bound of -1 leaves ZNACKA_BODU with zero elements.
            ReDim Preserve Form1.ZNACKA_BODU(-1)
            Me.Close()
        End With
    End Sub

    Private Sub NumericUpDown1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown1.KeyPress
        ' Typed keys are filtered by Form1's shared NumericUpDown key handler.
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub Form_zaobli_hranu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub
End Class
