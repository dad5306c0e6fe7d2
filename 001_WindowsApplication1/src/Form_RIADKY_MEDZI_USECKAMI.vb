''' <summary>
''' A dialog that lets the user define two segments on the main form and generates a set of lines
''' between them. All of its state lives in shared fields of Form1: two flags choose which segment
''' is being defined, two arrays hold the defined segments, and an output array holds the generated
''' lines. Changing the count, the allowance or the checkbox makes Form1 recompute and redraw the
''' output. Confirming gives the lines styles and IDs and hands them to Form1, and every close
''' clears the shared state.
''' </summary>
Public Class Form_RIADKY_MEDZI_USECKAMI

    ''' <summary>
    ''' Closing goes through FormClosing, which resets the shared state.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on every close, including after Button1, so the next opening starts with no
    ''' segments, no active definition mode and an empty output. ReDim to -1 leaves a zero-length
    ''' array whose UBound is -1, which is the value the other methods test for.
    ''' </summary>
    Private Sub Form_RIADKY_MEDZI_USECKAMI_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form1.FORMULAR_RIADKY_MEDZI_USECKAMI = False
        Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_ZOBRAZENY = False
        ReDim Preserve Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(-1)
        Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_1 = False
        Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_2 = False
        ReDim Preserve Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_1(-1)
        ReDim Preserve Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_2(-1)
    End Sub

    ''' <summary>
    ''' Switches definition to segment 1. The two flags are set as opposites, so only one segment is
    ''' being defined at a time.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_1 = True
        Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_2 = False
    End Sub

    ''' <summary>
    ''' Mirror of Button3: switches definition to segment 2.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_1 = False
        Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_DEFINUJ_CIARA_2 = True
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' A UBound of -1 is the empty state left by AKTUALIZUJ_RIADKY_MEDZI_USECKAMI or
        ' FormClosing, so there is nothing to confirm.
        If UBound(Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP) = -1 Then
            MsgBox("Zle vstupné parametre nieje možne vytvorit riadky!")
        Else
            If UBound(Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP) > -1 Then
                'vygeneruj id
                Dim i As New Int32
                For i = 0 To UBound(Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP)
                    Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(i).Nazov = "RIADOK " & i
                    Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(i).FARBA = Color.Red
                    Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(i).Hrubka_Ciary = 2
                    Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(i).Typ_Ciary = Drawing2D.DashStyle.Solid
                    ' Each line gets a fresh ID from Form1's generator. Names follow the index, so
                    ' three lines become RIADOK 0, RIADOK 1 and RIADOK 2.
                    Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(i).ID = Form1.GENEROVANE_NAHODNE_OSEMIESTNE_CISLO()
                Next
                ' The styled array is handed over before Me.Close because closing empties the
                ' shared output.
                Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP)
                Me.Close()
            End If
        End If

    End Sub

    Private Sub Form_RIADKY_MEDZI_USECKAMI_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


    End Sub
    ''' <summary>
    ''' Recomputes the preview from the first element of each segment array. If either array is
    ''' empty or the count is 0, the output is emptied and nothing is redrawn. Otherwise Form1
    ''' builds the lines and KRESLIC redraws them.
    ''' </summary>
    Public Sub AKTUALIZUJ_RIADKY_MEDZI_USECKAMI()
        If UBound(Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_1) = -1 Then
            ReDim Preserve Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(-1)
        Else
            Dim c1 = Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_1(0)
            If UBound(Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_2) = -1 Then
                ReDim Preserve Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(-1)
            Else
                Dim c2 = Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_CIARA_2(0)
                ' The value of NumericUpDown_roztec_riadkov is passed on as the number of lines.
                Dim pocet_riadkov = Convert.ToInt32(NumericUpDown_roztec_riadkov.Value)
                If pocet_riadkov = 0 Then
                    ReDim Preserve Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP(-1)
                Else
                    Dim pridavok = Convert.ToDouble(NumericUpDown_pridavok.Value)
                    ' optimalne simply mirrors CheckBox1.Checked.
                    Dim optimalne As Boolean
                    If CheckBox1.Checked = True Then
                        optimalne = True
                    End If
                    If CheckBox1.Checked = False Then
                        optimalne = False
                    End If
                    Form1.FORMULAR_RIADKY_MEDZI_USECKAMI_VYSTUP = Form1.RIADKY_MEDZI_USECKAMI_POCTOM(c1, c2, pocet_riadkov, optimalne, pridavok)
                    Form1.KRESLIC()
                End If

            End If


        End If

    End Sub

    ''' <summary>
    ''' Each input change recomputes at once, so the preview follows the controls.
    ''' </summary>
    Private Sub NumericUpDown_roztec_riadkov_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_roztec_riadkov.ValueChanged
        AKTUALIZUJ_RIADKY_MEDZI_USECKAMI()

    End Sub

    Private Sub NumericUpDown_pridavok_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_pridavok.ValueChanged
        AKTUALIZUJ_RIADKY_MEDZI_USECKAMI()

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        AKTUALIZUJ_RIADKY_MEDZI_USECKAMI()

    End Sub

    ''' <summary>
    ''' Key presses go through Form1's shared NumericUpDown key handler.
    ''' </summary>
    Private Sub NumericUpDown_roztec_riadkov_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_roztec_riadkov.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    Private Sub NumericUpDown_pridavok_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_pridavok.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub


End Class
