''' <summary>
''' Places a sprite in the drawing. ListBox1 lists the files of the SPRITES folder (the Form1
''' routine ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE fills it); the insertion point is picked in the drawing
''' (context VKLADANIE_SPRITE of Form_detekovane_klikom) into FORMULAR_PRIPOJIT_SPRITE_POCIATOK.
''' SPRITE_OBJEKTY holds the elements of the chosen sprite in its own coordinates, with its zero
''' point at (0,0) and its X axis along X; AKTUALIZUJ_VLOZENIE_SPRITE places them at the picked
''' point, turned by the angle and scaled, into FORMULAR_PRIPOJIT_SPRITE_OBJEKTY, and Ok adds them
''' to the drawing.
''' </summary>
Public Class Form_insert_sprite

    Public SPRITE_OBJEKTY() As Form1.OBJEKTY_PROFILU = {}

    ''' <summary>
    ''' Rebuilds the placed copy of the sprite. SMER of the insertion point follows the angle, so
    ''' TRANSFORMUJ_NASPAT turns the sprite by it about the picked point. Nothing is placed until a
    ''' point is picked.
    ''' </summary>
    Public Sub AKTUALIZUJ_VLOZENIE_SPRITE()
        ReDim Preserve Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY(-1)

        If Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK_DEFINOVANY = True Then
            Dim UHOL As Double = Convert.ToDouble(NumericUpDown_uhol.Value)
            Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.SMER = Form1.BOD_V_ROVINE(Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK, 20, UHOL)

            ReDim Preserve Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY(SPRITE_OBJEKTY.Length - 1)
            For I = 0 To SPRITE_OBJEKTY.Length - 1
                Dim O As Form1.OBJEKTY_PROFILU = SPRITE_OBJEKTY(I)
                If O.JE_L = True Then
                    Dim P1 As Form1.B = UMIESTNI_BOD(Form1.PARAMETER_L_X1Y1(O.L))
                    Dim P2 As Form1.B = UMIESTNI_BOD(Form1.PARAMETER_L_X2Y2(O.L))
                    O.L.X1 = P1.X
                    O.L.Y1 = P1.Y
                    O.L.X2 = P2.X
                    O.L.Y2 = P2.Y
                End If
                If O.JE_K = True Then
                    Dim STRED As Form1.B = UMIESTNI_BOD(Form1.PARAMETER_C_STRED_KRUZNICE(O.K))
                    O.K.X = STRED.X
                    O.K.Y = STRED.Y
                    O.K.Polomer = O.K.Polomer * Convert.ToDouble(NumericUpDown_mierka.Value)
                    O.K.START_UHOL = O.K.START_UHOL + UHOL
                    If O.K.START_UHOL >= 360 Then O.K.START_UHOL = O.K.START_UHOL - 360
                    If O.K.START_UHOL < 0 Then O.K.START_UHOL = O.K.START_UHOL + 360
                End If
                Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY(I) = O
            Next
        End If

        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' A point of the sprite is scaled about its zero point and then taken to the drawing by the
    ''' insertion point. The zero point itself has no direction, which would give NaN, so it maps
    ''' straight to the insertion point.
    ''' </summary>
    Private Function UMIESTNI_BOD(ByVal P As Form1.B) As Form1.B
        If P.X = 0 And P.Y = 0 Then Return Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK
        P.X = P.X * Convert.ToDouble(NumericUpDown_mierka.Value)
        P.Y = P.Y * Convert.ToDouble(NumericUpDown_mierka.Value)
        Return Form1.TRANSFORMUJ_NASPAT(Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK, P)
    End Function

    Private Sub NumericUpDown_uhol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_uhol.ValueChanged, NumericUpDown_mierka.ValueChanged
        If Form1.FORMULAR_PRIPOJIT_SPRITE_FORMULAR_ZOBRAZENY Then AKTUALIZUJ_VLOZENIE_SPRITE()
    End Sub

    ''' <summary>
    ''' The increment is the step of the angle box.
    ''' </summary>
    Private Sub NumericUpDown_inkrement_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_inkrement.ValueChanged
        NumericUpDown_uhol.Increment = NumericUpDown_inkrement.Value
    End Sub

    Private Sub NumericUpDown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumericUpDown_uhol.KeyPress, NumericUpDown_mierka.KeyPress, NumericUpDown_inkrement.KeyPress
        e = Form1.OSETRENIE_KLAVESOVEHO_VSTUPU_KEYPRESS_NUMERIC_UPDOWN(e)
    End Sub

    ''' <summary>
    ''' Adds the placed segments and arcs under new IDs and records the history.
    ''' </summary>
    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY.Length = 0 Then
            MsgBox(Form1.PREKLAD_NACITAJ_SPRITE_MSG_NIEJE_SPRITE)
            Exit Sub
        End If
        Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.EXTRAHUJ_USECKY_Z_PROFULU(Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY))
        Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(Form1.EXTRAHUJ_KRUZNICE_Z_PROFULU(Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY))
        Form1.PROCEDURA_VYTVOR_HYSTORIU("Vloženie skriatka")
        Me.Close()
    End Sub

    Private Sub Button_zrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after Ok, Cancel and the title-bar button alike.
    ''' </summary>
    Private Sub Form_insert_sprite_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZRUS_VSETKY_INSTRUKCIE()
    End Sub

End Class
