''' <summary>
''' Dialog that sets the type and side count of a shape built by Form1.N_HRAN. Clicking either type
''' panel swaps their ON/OFF images and stores 1 or 2 in Form1.FORMULAR_N_UHOLNIK_TYP. That click,
''' or a change in NumericUpDown1, rebuilds Form1.FORMULAR_N_UHOLNIK_OBJEKT and redraws through
''' Form1.KRESLIC. The rebuild happens only once both the START and STRED points are flagged as
''' defined. Closing the dialog calls Form1.ZRUS_VSETKY_INSTRUKCIE.
''' </summary>
Public Class Form_n_hran
    Private Sub Form_n_hran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub Form_n_hran_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        Form1.FORMULAR_N_UHOLNIK_TYP = 2
    End Sub

    Private Sub Panel_N_HRAN_TYP2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_N_HRAN_TYP2.Click
        Panel_N_HRAN_TYP1.BackgroundImage = Form1.DRAW_N_TYPE1_OFF
        Panel_N_HRAN_TYP2.BackgroundImage = Form1.DRAW_N_TYPE2_ON
        ' The type is stored before the rebuild so that N_HRAN receives the new value.
        Form1.FORMULAR_N_UHOLNIK_TYP = 2

        ' Until both points exist nothing is built, and the stored type simply waits for a later
        ' rebuild.
        If Form1.FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = True And Form1.FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = True Then
            ' CInt rounds a fractional Value to the nearest integer with ties to even, so 4.5
            ' gives 4.
            Form1.FORMULAR_N_UHOLNIK_OBJEKT = Form1.N_HRAN(Form1.FORMULAR_N_UHOLNIK_STRED_BOD, Form1.FORMULAR_N_UHOLNIK_START_BOD, CInt(NumericUpDown1.Value), Form1.FORMULAR_N_UHOLNIK_TYP)
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Panel_N_HRAN_TYP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_N_HRAN_TYP1.Click
        Panel_N_HRAN_TYP1.BackgroundImage = Form1.DRAW_N_TYPE1_ON
        Panel_N_HRAN_TYP2.BackgroundImage = Form1.DRAW_N_TYPE2_OFF
        ' Same flow as the type-2 panel, with the images swapped the other way.
        Form1.FORMULAR_N_UHOLNIK_TYP = 1

        If Form1.FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = True And Form1.FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = True Then
            Form1.FORMULAR_N_UHOLNIK_OBJEKT = Form1.N_HRAN(Form1.FORMULAR_N_UHOLNIK_STRED_BOD, Form1.FORMULAR_N_UHOLNIK_START_BOD, CInt(NumericUpDown1.Value), Form1.FORMULAR_N_UHOLNIK_TYP)
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' Recomputes on every value step, so spinning from 5 to 8 rebuilds and redraws three
        ' times.
        If Form1.FORMULAR_N_UHOLNIK_START_BOD_DEFINOVANY = True And Form1.FORMULAR_N_UHOLNIK_STRED_BOD_DEFINOVANY = True Then
            Form1.FORMULAR_N_UHOLNIK_OBJEKT = Form1.N_HRAN(Form1.FORMULAR_N_UHOLNIK_STRED_BOD, Form1.FORMULAR_N_UHOLNIK_START_BOD, CInt(NumericUpDown1.Value), Form1.FORMULAR_N_UHOLNIK_TYP)
            Form1.KRESLIC()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Form_n_hran_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed fires whichever way the dialog is closed, Button1 or the window's close box,
        ' so this cleanup runs on every exit.
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
