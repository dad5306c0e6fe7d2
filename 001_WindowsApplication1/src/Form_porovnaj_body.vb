' Lets the user choose whether point A or point B is captured next for comparison on Form1,
' switching Form1's capture flags and the panel icons, then redrawing. Each panel handler clears
' the other point's capture flag, so they never leave both set. Closing the form hands off to
' Form1 to cancel the two-point measurement.
Option Explicit On
Public Class Form_porovnaj_body

    Private Sub Panel_bod_A_Click(sender As System.Object, e As System.EventArgs) Handles Panel_bod_A.Click
        ' A pending B capture is switched off first; B's icon then shows OK or NOT depending on
        ' whether B was already captured.
        If Form1.ZACHYTAVANIE_BODU_PRE_POROVNANIE_B Then
            Form1.ZACHYTAVANIE_BODU_PRE_POROVNANIE_B = False
            Panel_bod_B.BackgroundImage = If(Form1.ZACHYTAVANIE_BODU_PRE_POROVNANIE_B_BOD_ZACHYTENY, Form1.IKONA_ZACHYT_BOD_OK, Form1.IKONA_ZACHYT_BOD_NOT)
        End If
        Form1.ZACHYTAVANIE_BODU_PRE_POROVNANIE_A = True
        Panel_bod_A.BackgroundImage = Form1.IKONA_ZACHYT_BOD_SELECT
        Form1.KRESLIC()
    End Sub

    Private Sub Panel_bod_B_Click(sender As System.Object, e As System.EventArgs) Handles Panel_bod_B.Click
        If Form1.ZACHYTAVANIE_BODU_PRE_POROVNANIE_A Then
            Form1.ZACHYTAVANIE_BODU_PRE_POROVNANIE_A = False
            Panel_bod_A.BackgroundImage = If(Form1.ZACHYTAVANIE_BODU_PRE_POROVNANIE_A_BOD_ZACHYTENY, Form1.IKONA_ZACHYT_BOD_OK, Form1.IKONA_ZACHYT_BOD_NOT)
        End If
        Form1.ZACHYTAVANIE_BODU_PRE_POROVNANIE_B = True
        Panel_bod_B.BackgroundImage = Form1.IKONA_ZACHYT_BOD_SELECT
        Form1.KRESLIC()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Redimensioning to upper bound -1 leaves ZNACKA_BODU empty before the form closes.
        ReDim Preserve Form1.ZNACKA_BODU(-1)
        Close()
    End Sub

    Private Sub Form_porovnaj_body_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, whether from Button1 or the window's close box.
        Form1.ZRUS_MERANIE_DVOCH_BODOV()
    End Sub
End Class
