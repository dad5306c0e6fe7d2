' Saves the project to a file and rewrites line segments after a rounded corner is placed between
' them. PROCEDURA_ULOZIT, reached from the Save menu item, turns the project into text with
' PRIPRAV_RETAZEC and writes it to the path picked in SaveFileDialog1. UPRAV_ZAOBLENE_PRVKY copies
' the two output segments of a ZAOBLENY_ROH into the shared PRIAMKA array. It gives both segments
' the same thickness, colour, line type and name, taken from the form's fields.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used as the save dialog's title each time PROCEDURA_ULOZIT runs.
    ''' </summary>
    Public PREKLAD_ULOZ_SUBOR_DIALOG As String

    Public vlozenie_radiusu_iba3_uzavrete_prvky As Boolean
    Sub ZAPIS_PREMENNU_UZAVRETE_3_ZAOBLENE_PRVKY(ByVal x As Boolean)

        vlozenie_radiusu_iba3_uzavrete_prvky = x
    End Sub


    ''' <summary>
    ''' Both indices must be valid PRIAMKA entries. The L1 output segment goes to L1_INDEX and the
    ''' L2 output segment to L2_INDEX, and each replaces every coordinate and style field there.
    ''' </summary>
    Public Sub UPRAV_ZAOBLENE_PRVKY(ByVal L1_INDEX As Integer, ByVal L2_INDEX As Integer, ByVal X As ZAOBLENY_ROH)
        PRIAMKA(L1_INDEX).X1 = X.L1_VYSTUPNA.X1
        PRIAMKA(L1_INDEX).Y1 = X.L1_VYSTUPNA.Y1
        PRIAMKA(L1_INDEX).X2 = X.L1_VYSTUPNA.X2
        PRIAMKA(L1_INDEX).Y2 = X.L1_VYSTUPNA.Y2
        PRIAMKA(L1_INDEX).Hrubka_Ciary = hrubka_ciar_upravenych_prvkov_radius_medzi_useckami
        PRIAMKA(L1_INDEX).FARBA = farba_upravenych_prkov_radius_medzi_useckami
        PRIAMKA(L1_INDEX).Typ_Ciary = typ_ciary_upravenych_prvkov_radius_medzi_useckami
        PRIAMKA(L1_INDEX).Nazov = nazov_upravenych_prvkov_radius_medzi_useckami


        PRIAMKA(L2_INDEX).X1 = X.L2_VYSTUPNA.X1
        PRIAMKA(L2_INDEX).Y1 = X.L2_VYSTUPNA.Y1
        PRIAMKA(L2_INDEX).X2 = X.L2_VYSTUPNA.X2
        PRIAMKA(L2_INDEX).Y2 = X.L2_VYSTUPNA.Y2
        PRIAMKA(L2_INDEX).Hrubka_Ciary = hrubka_ciar_upravenych_prvkov_radius_medzi_useckami
        PRIAMKA(L2_INDEX).FARBA = farba_upravenych_prkov_radius_medzi_useckami
        PRIAMKA(L2_INDEX).Typ_Ciary = typ_ciary_upravenych_prvkov_radius_medzi_useckami
        PRIAMKA(L2_INDEX).Nazov = nazov_upravenych_prvkov_radius_medzi_useckami

        ' With equal indices, the writes above would leave L2_VYSTUPNA in the element. This block
        ' writes it twice more and ends with L1_VYSTUPNA, so the single line keeps the first
        ' output segment.
        If (L1_INDEX = L2_INDEX) Then
            PRIAMKA(L1_INDEX).X1 = X.L2_VYSTUPNA.X1
            PRIAMKA(L1_INDEX).Y1 = X.L2_VYSTUPNA.Y1
            PRIAMKA(L1_INDEX).X2 = X.L2_VYSTUPNA.X2
            PRIAMKA(L1_INDEX).Y2 = X.L2_VYSTUPNA.Y2
            PRIAMKA(L1_INDEX).Hrubka_Ciary = hrubka_ciar_upravenych_prvkov_radius_medzi_useckami
            PRIAMKA(L1_INDEX).FARBA = farba_upravenych_prkov_radius_medzi_useckami
            PRIAMKA(L1_INDEX).Typ_Ciary = typ_ciary_upravenych_prvkov_radius_medzi_useckami
            PRIAMKA(L1_INDEX).Nazov = nazov_upravenych_prvkov_radius_medzi_useckami


            PRIAMKA(L2_INDEX).X1 = X.L1_VYSTUPNA.X1
            PRIAMKA(L2_INDEX).Y1 = X.L1_VYSTUPNA.Y1
            PRIAMKA(L2_INDEX).X2 = X.L1_VYSTUPNA.X2
            PRIAMKA(L2_INDEX).Y2 = X.L1_VYSTUPNA.Y2
            PRIAMKA(L2_INDEX).Hrubka_Ciary = hrubka_ciar_upravenych_prvkov_radius_medzi_useckami
            PRIAMKA(L2_INDEX).FARBA = farba_upravenych_prkov_radius_medzi_useckami
            PRIAMKA(L2_INDEX).Typ_Ciary = typ_ciary_upravenych_prvkov_radius_medzi_useckami
            PRIAMKA(L2_INDEX).Nazov = nazov_upravenych_prvkov_radius_medzi_useckami

        End If

    End Sub


    Private Sub UložiťToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UložiťToolStripMenuItem.Click
        PROCEDURA_ULOZIT()
    End Sub

    Public Sub PROCEDURA_ULOZIT()
        Dim file As String = Application.StartupPath + System.IO.Path.DirectorySeparatorChar + "SILEXDATA" +
                             System.IO.Path.DirectorySeparatorChar + "PROJECTS"
        ' The text is built before the dialog opens, so it is prepared even when the user cancels.
        Dim s As String = PRIPRAV_RETAZEC()
        Me.SaveFileDialog1.Filter = "SILEX_DATA (*.silex*)|*.silex"
        Me.SaveFileDialog1.InitialDirectory = file


        Me.SaveFileDialog1.Title = PREKLAD_ULOZ_SUBOR_DIALOG
        If Me.SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The False argument overwrites an existing file instead of appending to it.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, s, False)
        End If
    End Sub



End Class
