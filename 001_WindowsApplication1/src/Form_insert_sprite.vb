''' <summary>
''' Places a sprite in the drawing. ListBox1 lists the files of the SPRITES folder (the Form1
''' routine ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE fills it); the insertion point is picked in the drawing
''' (context VKLADANIE_SPRITE of Form_detekovane_klikom) into FORMULAR_PRIPOJIT_SPRITE_POCIATOK.
''' SPRITE_OBJEKTY holds the elements of the chosen sprite in its own coordinates, with its zero
''' point at (0,0) and its X axis along X, as Form_ulozit_sprite saved them;
''' AKTUALIZUJ_VLOZENIE_SPRITE places them at the picked point, turned by the angle and scaled,
''' into FORMULAR_PRIPOJIT_SPRITE_OBJEKTY, and Ok adds them to the drawing.
''' </summary>
Public Class Form_insert_sprite

    Public SPRITE_OBJEKTY() As Form1.OBJEKTY_PROFILU = {}

    ''' <summary>
    ''' Loads the chosen sprite and places it again.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        SPRITE_OBJEKTY = NACITAJ_SPRITE(ListBox1.SelectedItem)
        AKTUALIZUJ_VLOZENIE_SPRITE()
    End Sub

    ''' <summary>
    ''' Rebuilds the placed copy of the sprite. SMER of the insertion point follows the angle, so
    ''' the sprite turns by it about the picked point. Nothing is placed until a point is picked.
    ''' </summary>
    Public Sub AKTUALIZUJ_VLOZENIE_SPRITE()
        ReDim Preserve Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY(-1)

        If Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK_DEFINOVANY = True Then
            Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.SMER = Form1.BOD_V_ROVINE(Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK.POCIATOK, 20, Convert.ToDouble(NumericUpDown_uhol.Value))
            Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY = UMIESTNI_SPRITE(SPRITE_OBJEKTY, Form1.FORMULAR_PRIPOJIT_SPRITE_POCIATOK, Convert.ToDouble(NumericUpDown_mierka.Value))
        End If

        Form1.KRESLIC()
    End Sub

    ''' <summary>
    ''' The SPRITES folder of the data folder, which ZAVED_INSTRUKCIU_PRIPOJIT_SPRITE lists.
    ''' </summary>
    Public Shared Function PRIECINOK_SPRITE() As String
        Return Application.StartupPath & System.IO.Path.DirectorySeparatorChar & "SILEXDATA" & System.IO.Path.DirectorySeparatorChar & "SPRITES" & System.IO.Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Reads a sprite file of the SPRITES folder with the reader of the project file and returns
    ''' its segments and arcs.
    ''' </summary>
    Public Shared Function NACITAJ_SPRITE(ByVal NAZOV As String) As Form1.OBJEKTY_PROFILU()
        Form_OpenFile.NACITAJ_SUBOR(PRIECINOK_SPRITE() & NAZOV)
        Dim OBJEKTY As New List(Of Form1.OBJEKTY_PROFILU)
        For Each L As Form1.USECKA In Form_OpenFile.L
            OBJEKTY.Add(New Form1.OBJEKTY_PROFILU With {.JE_L = True, .L = L})
        Next
        For Each K As Form1.KRUH In Form_OpenFile.C
            OBJEKTY.Add(New Form1.OBJEKTY_PROFILU With {.JE_K = True, .K = K})
        Next
        Return OBJEKTY.ToArray()
    End Function

    ''' <summary>
    ''' Takes the sprite's elements to the drawing: each point is scaled about the sprite's zero
    ''' point and placed by NUL_BOD, whose axis from POCIATOK to SMER becomes the sprite's X axis.
    ''' </summary>
    Public Shared Function UMIESTNI_SPRITE(ByVal OBJEKTY() As Form1.OBJEKTY_PROFILU, ByVal NUL_BOD As Form1.POCIATOK_FREZOVANIA, ByVal MIERKA As Double) As Form1.OBJEKTY_PROFILU()
        Dim UHOL As Double = Form1.uhol_vektora_v_rovine360(NUL_BOD.POCIATOK, NUL_BOD.SMER)
        Dim VYSLEDOK(OBJEKTY.Length - 1) As Form1.OBJEKTY_PROFILU
        For I = 0 To OBJEKTY.Length - 1
            Dim O As Form1.OBJEKTY_PROFILU = OBJEKTY(I)
            If O.JE_L = True Then
                Dim P1 As Form1.B = UMIESTNI_BOD(Form1.PARAMETER_L_X1Y1(O.L), NUL_BOD, MIERKA)
                Dim P2 As Form1.B = UMIESTNI_BOD(Form1.PARAMETER_L_X2Y2(O.L), NUL_BOD, MIERKA)
                O.L.X1 = P1.X
                O.L.Y1 = P1.Y
                O.L.X2 = P2.X
                O.L.Y2 = P2.Y
            End If
            If O.JE_K = True Then
                Dim STRED As Form1.B = UMIESTNI_BOD(Form1.PARAMETER_C_STRED_KRUZNICE(O.K), NUL_BOD, MIERKA)
                O.K.X = STRED.X
                O.K.Y = STRED.Y
                O.K.Polomer = O.K.Polomer * MIERKA
                ' START_UHOL runs clockwise (PARAMETER_C_START_P), so turning the arc by UHOL
                ' lowers it.
                O.K.START_UHOL = O.K.START_UHOL - UHOL
                If O.K.START_UHOL < 0 Then O.K.START_UHOL = O.K.START_UHOL + 360
            End If
            VYSLEDOK(I) = O
        Next
        Return VYSLEDOK
    End Function

    Private Shared Function UMIESTNI_BOD(ByVal P As Form1.B, ByVal NUL_BOD As Form1.POCIATOK_FREZOVANIA, ByVal MIERKA As Double) As Form1.B
        P.X = P.X * MIERKA
        P.Y = P.Y * MIERKA
        Return Form1.TRANSFORMUJ_NASPAT(NUL_BOD, P)
    End Function

    ''' <summary>
    ''' Adds placed sprite elements to the drawing under new IDs and records the history.
    ''' </summary>
    Public Shared Sub PRIPOJ_SPRITE(ByVal OBJEKTY() As Form1.OBJEKTY_PROFILU, ByVal OPERACIA As String)
        Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(Form1.EXTRAHUJ_USECKY_Z_PROFULU(OBJEKTY))
        Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(Form1.EXTRAHUJ_KRUZNICE_Z_PROFULU(OBJEKTY))
        Form1.PROCEDURA_VYTVOR_HYSTORIU(OPERACIA)
    End Sub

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

    Private Sub Button_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click
        If Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY.Length = 0 Then
            MsgBox(Form1.PREKLAD_NACITAJ_SPRITE_MSG_NIEJE_SPRITE)
            Exit Sub
        End If
        PRIPOJ_SPRITE(Form1.FORMULAR_PRIPOJIT_SPRITE_OBJEKTY, "Vloženie skriatka")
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
