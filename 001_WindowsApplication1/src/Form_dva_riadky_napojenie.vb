''' <summary>
''' Lets the user join two stored line segments with either a straight segment or an arc, keeping
''' all its state in shared fields on Form1. Those fields hold which segment is being defined, the
''' two segments and their row indexes in PRIAMKA, the chosen joint type and the last computed
''' result. The radio buttons compute a preview through Form1.DVA_RIADKY_NAPOJENIE, mark the joint's
''' ends and redraw without changing PRIAMKA. Button3 runs the same computation, trims both rows in
''' place and appends the joint. Every way of closing passes through FormClosing, which resets the
''' shared fields.
''' </summary>
Public Class Form_dva_riadky_napojenie

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closing runs FormClosing, so the shared fields are reset here too and no extra cleanup
        ' is needed.
        Me.Close()
    End Sub


    Private Sub Form_dva_riadky_napojenie_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '##############################################################################################################################################################################################
        '################################# TOTO ZABEZPECI VYNULOVANIE SUSEDNYCH FORMULAROV PRE ODPOREDNOST, AK POUZIVATEL VYPNE FORMULAR PRE 2-Y RIADKOVE NAPOJENIE ##################################
        '##################### INAK OSTANE ZABUGOVANY AKTIVNY, LEN ZNEAKTIVENY ##########################################################################
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE = False
        ' Every field goes back to its unset value, so a later opening starts with no segments
        ' defined and no stored preview.
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_ZOBRAZENY = False
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINOVANA = False
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1 = Nothing
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA = False
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2 = Nothing
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_VYSTUP = Nothing
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINUJEM = False 'otvoreny tlacidlo urcenia priamky 1
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINUJEM = False 'otvoreny tlacidlo urcenia priamky 2
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_TYP = False       '####### TYP NAPOJENIA = PRIAMKA ALEBO OBLUK
        ' The indexes go to -1, so neither stored index still points at a row of PRIAMKA from an
        ' earlier join.
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_INDEX = -1
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_INDEX = -1

    End Sub


    ''' <summary>
    ''' Makes segment 1 the one being defined and turns off segment 2, so at most one DEFINUJEM flag
    ''' is true. The label shows "nothing" until a new segment is stored.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_P1.Click
        Label_L1_text.Text = "nothing"
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINUJEM = True
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINUJEM = False
    End Sub

    ''' <summary>
    ''' Mirror of the segment 1 button: segment 2 is defined next, and segment 1 definition is
    ''' turned off.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_P2.Click
        label_L2_text.Text = "nothing"
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINUJEM = False
        Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINUJEM = True
    End Sub



    Private Sub Form_dva_riadky_napojenie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the radio button that becomes checked and on the one that loses the
    ''' check, so one switch recomputes the preview twice.
    ''' </summary>
    Private Sub RadioButton_OBLUKOM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_OBLUKOM.CheckedChanged
        AKTUALIZUJ_NAPOJENIE_RIADKOV()
    End Sub


    ''' <summary>
    ''' Builds a preview only: the result goes to FORMULAR_DVA_RIADKY_NAPOJENIE_VYSTUP and the
    ''' markers, while PRIAMKA is left as it is. Nothing happens unless the dialog flags are set and
    ''' both segments are defined.
    ''' </summary>
    Public Sub AKTUALIZUJ_NAPOJENIE_RIADKOV()

        If Form1.FORMULAR_DVA_RIADKY_NAPOJENIE = True And _
       Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_ZOBRAZENY = True And _
       Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINOVANA = True And _
       Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA = True Then

            Dim L1 As Form1.USECKA = Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1
            Dim L2 As Form1.USECKA = Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2
            Dim typna As Boolean = False

            ' If neither radio button is checked, typna stays False, so a straight joint is
            ' computed while FORMULAR_DVA_RIADKY_NAPOJENIE_TYP keeps its previous value.
            If RadioButton_OBLUKOM.Checked = True Then

                typna = True
                Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_TYP = typna

            End If
            If RadioButton_PRIAMO.Checked = True Then
                typna = False
                Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_TYP = typna
            End If
            Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_VYSTUP = Form1.DVA_RIADKY_NAPOJENIE(L1, L2, typna)

            '######################################## DOPLNOK AK by nahodou zle bol zvoleny riadok na upravu ###########################################################
            ReDim Preserve Form1.ZNACKA_BODU(0 To 1)


            ' ZNACKA_BODU is cut or grown to exactly two entries, so earlier markers beyond index
            ' 1 are dropped. Both markers take their points from NAPOJENIE_USECKA for either joint
            ' type, with radius 150 and a random angle.
            Form1.ZNACKA_BODU(0).BOD = Form1.PARAMETER_L_X1Y1(Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_VYSTUP.NAPOJENIE_USECKA)
            Form1.ZNACKA_BODU(0).RADIUS = 150
            Form1.ZNACKA_BODU(0).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360()

            Form1.ZNACKA_BODU(0).KOMENTAR = "X1Y1"

            Form1.ZNACKA_BODU(1).BOD = Form1.PARAMETER_L_X2Y2(Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_VYSTUP.NAPOJENIE_USECKA)
            Form1.ZNACKA_BODU(1).RADIUS = 150
            Form1.ZNACKA_BODU(1).UHOL = Form1.GENERUJ_NAHODNE_CISLO_0_DO_360()

            Form1.ZNACKA_BODU(1).KOMENTAR = "X2Y2"

            '############################################################################################################################################################

            '############################################################################################### PREKRESLIT  ################################################ 
            Form1.KRESLIC()

        End If

    End Sub


    Private Sub RadioButton_PRIAMO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_PRIAMO.CheckedChanged
        AKTUALIZUJ_NAPOJENIE_RIADKOV()
    End Sub

    ''' <summary>
    ''' Applies the join to the drawing. With either segment missing it only shows a message and
    ''' keeps the dialog open.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Form1.FORMULAR_DVA_RIADKY_NAPOJENIE = True And Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_ZOBRAZENY = True Then
            If Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINOVANA = False Or Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA = False Then
                MsgBox("Chybajú vstupné parametre!")
                Exit Sub
            End If

            If Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_DEFINOVANA = True And Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_DEFINOVANA = True Then

                Dim L1 As Form1.USECKA = Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1
                Dim L2 As Form1.USECKA = Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2
                Dim typna As Boolean = False
                If RadioButton_PRIAMO.Checked = True Then
                    typna = False
                End If
                If RadioButton_OBLUKOM.Checked = True Then
                    typna = True
                End If
                ' This first call only decides whether to go on. The second call, with the same
                ' segments and type, supplies the coordinates that are written back.
                Dim legitimita As Form1.VYSTUP_NAPOJENIE_PRIAMOK = Form1.DVA_RIADKY_NAPOJENIE(L1, L2, typna)
                ' If the result is not legitimate, nothing is changed and the dialog still closes
                ' below.
                If legitimita.LEGITIMITA_VYSLEDKU = True Then
                    Dim vysledok As Form1.VYSTUP_NAPOJENIE_PRIAMOK = Form1.DVA_RIADKY_NAPOJENIE(Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1, Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2, typna)
                    ' Returning here leaves the dialog open with the drawing unchanged.
                    If vysledok.LEGITIMITA_VYSLEDKU = False Then
                        Exit Sub
                    End If
                    ' Both segments are trimmed in place at their stored indexes before the
                    ' connecting element is added. The result holds only coordinates, so each
                    ' trimmed row keeps the ID, name and style of the picked row, and the joint
                    ' takes the style of row 1.
                    Dim U1 As Form1.USECKA = Form1.PRIAMKA(Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_INDEX)
                    Dim U2 As Form1.USECKA = Form1.PRIAMKA(Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_INDEX)
                    U1.X1 = vysledok.UPRAVENA_L1.X1 : U1.Y1 = vysledok.UPRAVENA_L1.Y1 : U1.X2 = vysledok.UPRAVENA_L1.X2 : U1.Y2 = vysledok.UPRAVENA_L1.Y2
                    U2.X1 = vysledok.UPRAVENA_L2.X1 : U2.Y1 = vysledok.UPRAVENA_L2.Y1 : U2.X2 = vysledok.UPRAVENA_L2.X2 : U2.Y2 = vysledok.UPRAVENA_L2.Y2
                    ' Each trimmed segment is written back at the index stored when it was picked,
                    ' so row 1 and row 2 must still sit at those positions.
                    Form1.UPRAV_PRIAMKU(U1, Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA1_INDEX)
                    Form1.UPRAV_PRIAMKU(U2, Form1.FORMULAR_DVA_RIADKY_NAPOJENIE_PRIAMKA2_INDEX)

                    ' A straight segment is added only when the result is direct and not smooth.
                    ' If both flags are equal, neither branch runs and only the trimming stays.
                    If vysledok.NAPOJENIE_JE_NA_PRIAMO = True And vysledok.NAPOJENIE_JE_PLYNULE = False Then
                        Dim AAA(0) As Form1.USECKA
                        AAA(0) = vysledok.NAPOJENIE_USECKA
                        AAA(0).Nazov = "Napojenie dva riadky napojenie"
                        AAA(0).FARBA = U1.FARBA : AAA(0).Hrubka_Ciary = U1.Hrubka_Ciary : AAA(0).Typ_Ciary = U1.Typ_Ciary
                        ' The joint is passed as a one-element array to the append routine named
                        ' for authentic IDs.
                        Form1.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(AAA)
                    End If

                    ' An arc joint is added as a circle record, with row 1's colour, line width
                    ' and line type copied onto it.
                    If vysledok.NAPOJENIE_JE_NA_PRIAMO = False And vysledok.NAPOJENIE_JE_PLYNULE = True Then
                        Dim AAA(0) As Form1.KRUH
                        AAA(0) = vysledok.NAPOJENIE_KRUZNICA
                        AAA(0).farba_ciary = U1.FARBA : AAA(0).hrubka_ciary = U1.Hrubka_Ciary : AAA(0).typ_ciary = U1.Typ_Ciary
                        Form1.PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(AAA)
                    End If

                End If
                ' Closing also clears the shared preview and indexes through FormClosing, so a new
                ' join starts from scratch.
                Me.Close()
            End If

        End If
    End Sub
End Class
