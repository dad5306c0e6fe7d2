' Handles mouse release on the drawing panel and routes it by which modes are active. A
' right-button release opens the context menu, or it cancels a point, line-chain or circle tool
' that has no input yet, or it ends a viewport rotation. It can also confirm a multi-step
' operation (line chain, mirroring, linear array, circle–line fillet) by passing the pending
' results to the PRIPOJ_..._S_AUTENTICKYMI_ID_... routines and recording a history entry through
' PROCEDURA_VYTVOR_HYSTORIU. A release of any button also finishes a tree scrollbar drag or a
' sketch move. The blocks run top to bottom over shared form-level flags, so flags changed by
' earlier blocks, and the local ROTACIA_UKONCENA, decide which later blocks fire.
#Region "IMPORT KNIZNIC"

Imports System.Math
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Management
Imports Microsoft.VisualBasic.FileIO.FileSystem

#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Cleared together with the other line-chain flags when an empty line-chain tool is cancelled
    ''' by right-click.
    ''' </summary>
    Public KRESLENIE_USEKCY_NX_NAKRESLENA As Boolean
    ''' <summary>
    ''' Together with ROTACIA_POSUNUTIE_Y, combined with S when a rotation ends to set the current
    ''' view's X_Posun and Y_Posun pan offsets.
    ''' </summary>
    Public ROTACIA_POSUNUTIE_X As Double
    Public ROTACIA_POSUNUTIE_Y As Double


    ' udalost pre pravko pravim tlacitkom mysi OK x (pre potvrdyovanie v specialnych funkciach) , pre rychle zrusenie pouzi pravo tlacitko mysi #####
    Private Sub Panel1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseUp


#Region "pravy klik funckia kontextove menu"

        ' The menu opens only when no rotation, sketch drag, line chain, circle or point tool is
        ' active. The test runs before any of those flags is cleared below, so a right-release
        ' that ends or cancels one of them does not also pop the menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If (ROTACIA_ROTOVANIE = False And MYS.POSUVAM_SKICU = False) = True Then
                If (KRESLENIE_USECKY_NX = False And KRESLENIE_KRUZNICE = False And KRESLENIE_BODU = False) = True Then

                    Call PREKLAD_TOOLSRIP()
                    Me.ContextMenuStrip1.Show(Me.Panel1, e.Location)

                End If
            End If

        End If

#End Region

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' Cleared on every right release, so the later blocks that require
            ' PRAVE_TLACITKO_STLAC = False treat the button as released.
            MYS.PRAVE_TLACITKO_STLAC = False

            ' Right-click with the point tool active cancels the tool, restores the normal icon
            ' and redraws. Exit Sub skips everything else for this release, including the
            ' scrollbar update.
            If (KRESLENIE_BODU = True And MYS.POSUVAM_SKICU = False And ROTACIA_ROTOVANIE = False) = True Then
                KRESLENIE_BODU = False

                Panel_insert_point.BackgroundImage = IKONA_DRAW_POINT

                Call KRESLIC()
                Exit Sub

            End If

            ' Length - 1 = -1 means the chain array is empty, so the tool is cancelled only when
            ' no segment has been started. With segments pending, this branch is skipped and the
            ' commit block further down handles the release.
            If (KRESLENIE_USECKY_NX = True And KRESLENIE_USECKY_NX_POLE.Length - 1 = -1 And MYS.POSUVAM_SKICU = False And ROTACIA_ROTOVANIE = False) = True Then
                Call ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()
                KRESLENIE_USECKY_NX = False
                KRESLENIE_USECKY_NX_POTVRDZUJEM = False
                KRESLENIE_USEKCY_NX_NAKRESLENA = False
                Panel_kreslenie_useka.BackgroundImage = IKONA_DRAW_LINE_XN

                Call KRESLIC()

                Exit Sub
            End If

            ' The circle tool can be cancelled only before its first click (counter 0). Every
            ' phase, angle, quadrant and checksum field is reset so that the next circle starts
            ' from a clean state.
            If (KRESLENIE_KRUZNICE = True And KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 0 And MYS.POSUVAM_SKICU = False And ROTACIA_ROTOVANIE = False) = True Then
                KRESLENIE_KRUZNICE = False
                KRESLENIE_KRUZNICE_KRUZNICA = Nothing
                KRESLENIE_KRUZNICE_POLOMER_USECKA = Nothing

                FAZA_KRESLENIA_KRUZNICE(0) = False
                FAZA_KRESLENIA_KRUZNICE(1) = False

                KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK1 = False
                KRESLENIE_KRUZNICE_LEGITIMITA_PREMENNEJ_KLIK2 = False
                KRESLENIE_KRUZNICE_DEFINOVANY_RADIUS = False
                KRESLENIE_KRUZNICE_POCITADLO_KLIKOV = 0
                KRESLENIE_KRUZNICE_UHOL = Nothing
                KRESLENIE_KRUZNICE_UHOL_CISLO = 0


                KRESLENIE_KRUZNICE_KVADRANT_DEFAULT = 0
                KRESLENIE_KRUZNICE_UHOL_PRVA_CIARA = 0
                KRESLENIE_KRUZNICE_KVADRANT_AKTUALNY = 0
                KRESLENIE_KRUZNICE_KVADRANT_PREKLAPAC = False
                KRESLENIE_KRUZNICE_KONTROLNY_SUCET(0) = 0
                KRESLENIE_KRUZNICE_KONTROLNY_SUCET(1) = 0
                KRESLENIE_KRUZNICE_KONTROLNY_SUCET(2) = 0
                KRESLENIE_KRUZNICE_KONTROLNY_SUCET(3) = 0
                KRESLENIE_KRUZNICE_ROVNOST = False

                KRESLENIE_KRUZNICE_KRESLENIE_OK = False

                KRESLENIE_KRUZNICE_KRUZNICA_NAKRESLENA = False

                Panel_kreslenie_kruznice.BackgroundImage = IKONA_DRAW_CIRCLE

                Call KRESLIC()

                Exit Sub

            End If

        End If

        ' Ends a drag of the tree scrollbar thumb and clamps it inside Panel1: above the top it
        ' snaps to (0,0), and past the bottom it is held 10 pixels above the edge. Example:
        ' Panel1.Height 510 and thumb Y 505 give 515 > 510, so Y becomes 500 and the percentage is
        ' 500/500*100 = 100.
        If POSUVNIK_STROMU_MYS_STLACENA = True Then
            POSUVNIK_STROMU_MYS_STLACENA = False

            If POSUVNIK_STROMU.Location.Y < 0 Then
                POSUVNIK_STROMU.Location = New System.Drawing.Point(0, 0)
            Else
                If POSUVNIK_STROMU.Location.Y + 10 > Panel1.Height Then
                    POSUVNIK_STROMU.Location = New System.Drawing.Point(POSUVNIK_STROMU.Location.X, Panel1.Height - 10)
                    POSUVNIK_STROMU_PERCENTUALNA_Y = (POSUVNIK_STROMU.Location.Y / (Panel1.Height - 10)) * 100
                Else

                End If

            End If

        Else

        End If

        ' Runs on every release, whatever the button or mode, unless one of the cancel branches
        ' above has exited.
        Call AKTUALIZUJ_POSUVNIK_STROMU()


        ' Set when this release ends a rotation. The commit blocks below test it so that the same
        ' right-click is not also taken as a confirmation.
        Dim ROTACIA_UKONCENA As Boolean = False
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ROTACIA_ROTOVANIE = True Then
                ROTACIA_ROTOVANIE = False
                MYS.PRAVE_TLACITKO_STLAC = False

                ' The view's X and Y are zeroed and the accumulated displacement is moved into the
                ' pan fields. The Y term subtracts in the opposite order to the X term.
                POHLAD(INDEX_POHLADU).X = 0
                POHLAD(INDEX_POHLADU).Y = 0

                POHLAD(INDEX_POHLADU).X_Posun = ROTACIA_POSUNUTIE_X - S.X
                POHLAD(INDEX_POHLADU).Y_Posun = S.Y - ROTACIA_POSUNUTIE_Y


                ROTACIA_UKONCENA = True
                Call PROCEDURA_VYTVOR_HYSTORIU("Rotation wievport")

            End If
        End If

        ' Finishing a sketch drag records one history entry for the whole move, whichever button
        ' was released.
        If POSUVNIK_STROMU_MYS_STLACENA = False And MYS.POSUVAM_SKICU = True And ROTACIA_ROTOVANIE = False Then

            Call PROCEDURA_VYTVOR_HYSTORIU("Move sketch")
            MYS.POSUVAM_SKICU = False

        End If

        ' Commits the pending line chain. It is skipped when this same release ended a rotation
        ' (ROTACIA_UKONCENA) or a drag, and while mirroring is active.
        If e.Button = Windows.Forms.MouseButtons.Right And MYS.PRAVE_TLACITKO_STLAC = False And ROTACIA_ROTOVANIE = False And KRESLENIE_USECKY_NX = True _
            And ROTACIA_UKONCENA = False _
            And MYS.POSUVAM_KRESLENIE_PRIAMKA = False And ZRKADLENIE_PRVKOV = False Then

            ' A chain of one element leaves nothing to commit, and an empty chain is skipped too.
            ' Otherwise the last element is dropped before committing; for example, 4 elements
            ' become 3 (indices 0 to 2).
            If KRESLENIE_USECKY_NX_POLE.Length = 1 Then
                'neurob nic
            Else

                If KRESLENIE_USECKY_NX_POLE.Length = 0 Then

                Else

                    ReDim Preserve KRESLENIE_USECKY_NX_POLE(KRESLENIE_USECKY_NX_POLE.Length - 2)

                    ' Every kept segment takes its name, thickness, colour and style from
                    ' REFERENCNA_CIARA and is marked not anchored before it is added with fresh
                    ' IDs.
                    For j = 0 To KRESLENIE_USECKY_NX_POLE.Length - 1

                        KRESLENIE_USECKY_NX_POLE(j).Nazov = REFERENCNA_CIARA.NAZOV

                        KRESLENIE_USECKY_NX_POLE(j).Hrubka_Ciary = REFERENCNA_CIARA.HRUBKA
                        KRESLENIE_USECKY_NX_POLE(j).FARBA = REFERENCNA_CIARA.FARBA
                        KRESLENIE_USECKY_NX_POLE(j).Typ_Ciary = REFERENCNA_CIARA.STYL
                        KRESLENIE_USECKY_NX_POLE(j).KOTVA = False

                    Next

                    KRESLENIE_USECKY_NX_POTVRDZUJEM = True

                    Call PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(KRESLENIE_USECKY_NX_POLE)

                    Call PROCEDURA_VYTVOR_HYSTORIU(PREKLAD_KRESLENIE_USECKY_KRESLENIE)
                End If

            End If


            ' Whether or not anything was committed, the tool stays active with the highlighted
            ' icon and an empty array, ready for a new chain. ReDim Preserve to -1 gives a
            ' zero-length array, which is the empty state tested through Length elsewhere.
            KRESLENIE_USECKY_NX = True

            Panel_kreslenie_useka.BackgroundImage = IKONA_DRAW_LINE_XN_OZNAC

            ReDim Preserve KRESLENIE_USECKY_NX_POLE(-1)

            Call ZRUS_INSTRUKCIU_DETEKOVANE_KLIKOM()

        Else
            ' Any release that does not commit clears the line-drag flag. A release that ended a
            ' drag therefore does not confirm the chain, but the next one can.
            MYS.POSUVAM_KRESLENIE_PRIAMKA = False

        End If

        ' Mirroring is confirmed only when no other tool or rotation is in play. A release that
        ' ends a drag in mirror mode just clears that drag flag.
        If e.Button = Windows.Forms.MouseButtons.Right And ZRKADLENIE_PRVKOV = True And MYS.PRAVE_TLACITKO_STLAC = False _
        And ROTACIA_ROTOVANIE = False And KRESLENIE_USECKY_NX = False And ROTACIA_UKONCENA = False And KRESLENIE_BODU = False And KRESLENIE_KRUZNICE = False Then


            If MYS.POSUVAM_ZRKADLENIE = True Then

                MYS.POSUVAM_ZRKADLENIE = False
            Else

                ' FAZA 0 means no axis has been chosen yet, and FAZA 1 means the axis exists. Only
                ' phase 1 with at least one mirrored point, line or circle commits anything.
                If ZRKADLENIE_PRVKOV_UDALOST.FAZA = 0 Then
                    MsgBox(PREKLAD_ZRKADLENIE_CHYBAJU_VSTUPNE_PRVKY + _
                           Environment.NewLine + Environment.NewLine + PREKLAD_ZRKADLENIE_KROK1_VYBER_OSU_ZRKADLENIA + _
                           Environment.NewLine + PREKLAD_ZRKADLENIE_KROK2_VYBER_OBJEKTY_ZRKADLENIA + _
                           Environment.NewLine + PREKLAD_ZRKADLENIE_KROK3_POTVRD_PRAVYM_TLACIDLOM)

                End If

                If ZRKADLENIE_PRVKOV_UDALOST.FAZA = 1 Then

                    If ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD.Length - 1 = -1 And _
                       ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA.Length - 1 = -1 And _
                       ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA.Length - 1 = -1 Then

                        MsgBox(PREKLAD_ZRKADLENIE_OSA_JE_DEFINOVANA_CHYBAJU_PRVKY_ZRKADLENIA + _
                        Environment.NewLine + Environment.NewLine + PREKLAD_ZRKADLENIE_OSA_JE_DEFINOVANA_BACKSPACE_PRE_ZNOVU_VYBRATIE_OSI)


                    Else

                        ' Each result array is copied into a fresh array of the same length. An
                        ' empty group gets bounds 0 To -1, a valid zero-length array, so one group
                        ' may be empty while the others are not.
                        Dim ZRKADLENA_NAKRESLENY_BOD(0 To ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD.Length - 1) As Form1.B

                        For i = 0 To ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD.Length - 1
                            ZRKADLENA_NAKRESLENY_BOD(i) = ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD(i)
                        Next
                        ' Points, lines and circles are attached in that order, and a single
                        ' history entry then covers all three.
                        Call PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(ZRKADLENA_NAKRESLENY_BOD)


                        Dim ZRKADLENE_USECKY(0 To ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA.Length - 1) As Form1.USECKA

                        For j = 0 To ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA.Length - 1
                            ZRKADLENE_USECKY(j) = ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA(j)
                        Next
                        Call PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(ZRKADLENE_USECKY)


                        Dim ZRKADLENE_KRUZNICE(0 To ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA.Length - 1) As Form1.KRUH

                        For i = 0 To ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA.Length - 1
                            ZRKADLENE_KRUZNICE(i) = ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA(i)
                        Next
                        Call PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(ZRKADLENE_KRUZNICE)

                        Call PROCEDURA_VYTVOR_HYSTORIU(PREKLAD_ZRKADLENIE)


                        ' After committing, the input and result arrays and the point markers in
                        ' ZNACKA_BODU are emptied and mirroring is switched off. FAZA ends at -1,
                        ' not 0.
                        ZRKADLENIE_PRVKOV_UDALOST.FAZA = 0

                        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_BODY_ZRKADLENIA(-1)
                        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_PRIAMKY_ZRKADLENIA(-1)
                        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VSTUPNE_KRUZNICE_ZRKADLENIA(-1)

                        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_BOD(-1)
                        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_PRIAMKA(-1)
                        ReDim Preserve ZRKADLENIE_PRVKOV_UDALOST.VYSLEDOK_ZRKADLENIA_KRUZNICA(-1)


                        ReDim Preserve ZNACKA_BODU(-1)

                        ZRKADLENIE_PRVKOV = False
                        ZRKADLENIE_PRVKOV_UDALOST.FAZA = -1


                        Panel_MIRROR.BackgroundImage = IKONA_MIROR_OFF

                    End If

                End If


            End If
        End If

        ' Uses the same gate as mirroring but requires mirroring to be off. What happens depends
        ' on LINEARNE_POLE_UDALOST.FAZA, and a release that ended a linear-array drag only clears
        ' that flag.
        If e.Button = Windows.Forms.MouseButtons.Right And ZRKADLENIE_PRVKOV = False And MYS.PRAVE_TLACITKO_STLAC = False And ROTACIA_ROTOVANIE = False And KRESLENIE_USECKY_NX = False And ROTACIA_UKONCENA = False And _
        KRESLENIE_BODU = False And KRESLENIE_KRUZNICE = False Then

            If MYS.POSUVAM_LINEARNE_POLE = True Then

                MYS.POSUVAM_LINEARNE_POLE = False

            Else


                If LINEARNE_POLE_UDALOST.FAZA = 0 Then
                    MsgBox("Nie su vstupné prvky pre linearne pole!" + _
                           Environment.NewLine + Environment.NewLine + "Krok 1: vyber smer(vektor) linearneho pola" + _
                           Environment.NewLine + "Krok 2: vyber prvky pola (body,priamky,oblúky)" + _
                           Environment.NewLine + "Krok 3: potvrdiť pravim tlačidlom myši ")

                End If


                If LINEARNE_POLE_UDALOST.FAZA = 1 Then

                    ' A direction has been chosen but no elements were generated, so the user is
                    ' told to pick elements or change the direction.
                    If LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD.Length - 1 = -1 And _
                    LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA.Length - 1 = -1 And _
                    LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA.Length - 1 = -1 Then

                        MsgBox("Smer je definovaný! Ostáva už iba vybrať prvky pre linearne pole." + Environment.NewLine + Environment.NewLine + _
                               "Pre zmenu smeru linearneho pola stlač znovu ikonu (funkciu) linearneho pola alebo po kliknuti na tlačidlo ok stlačte 'backspace'.")


                    Else

                        ' Same copy, ID assignment and history steps as mirroring. Afterwards the
                        ' state is emptied, LINEARNE_POLE is switched off, FAZA is left at -1 and
                        ' the Form2_linearne_pole window is closed.
                        Dim LINEARNA_POLE_NAKRESLENY_BOD(0 To LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD.Length - 1) As Form1.B

                        For i = 0 To LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD.Length - 1
                            LINEARNA_POLE_NAKRESLENY_BOD(i) = LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(i)
                        Next

                        Call PRIPOJ_BODY_S_AUTENTICKYMI_ID_DO_BODOV(LINEARNA_POLE_NAKRESLENY_BOD)


                        Dim LINEARNE_POLE_USECKY(0 To LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA.Length - 1) As Form1.USECKA

                        For j = 0 To LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA.Length - 1
                            LINEARNE_POLE_USECKY(j) = LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(j)
                        Next

                        Call PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK(LINEARNE_POLE_USECKY)


                        Dim LINEARNA_POLE_NAKRESLENE_KRUZNICE(0 To LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA.Length - 1) As Form1.KRUH

                        For i = 0 To LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA.Length - 1
                            LINEARNA_POLE_NAKRESLENE_KRUZNICE(i) = LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(i)
                        Next

                        Call PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(LINEARNA_POLE_NAKRESLENE_KRUZNICE)


                        Call PROCEDURA_VYTVOR_HYSTORIU("Linearne pole prvkov")

                        LINEARNE_POLE_UDALOST.FAZA = 0

                        ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_BODY_LINEARNEHO_POLA(-1)
                        ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_PRIAMKY_LINEARNEHO_POLA(-1)
                        ReDim Preserve LINEARNE_POLE_UDALOST.VSTUPNE_KRUZNICE_LINEARNEHO_POLA(-1)

                        ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_BOD(-1)
                        ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_PRIAMKA(-1)
                        ReDim Preserve LINEARNE_POLE_UDALOST.VYSLEDOK_LINEARNEHO_POLA_KRUZNICA(-1)

                        ReDim Preserve ZNACKA_BODU(-1)

                        LINEARNE_POLE = False
                        LINEARNE_POLE_UDALOST.FAZA = -1

                        Panel_LINEAR_ARRAY.BackgroundImage = IKONA_LINEAR_ARRAY_OFF

                        Form2_linearne_pole.Close()

                    End If

                End If

            End If

        End If



        ' Confirms the circle–line fillet. FAZA 0 and 1 only prompt for the missing circle or
        ' line, and FAZA 2 commits the variant chosen in Form_zaobli_piamka_kruh.
        If e.Button = Windows.Forms.MouseButtons.Right And ZRKADLENIE_PRVKOV = False And MYS.PRAVE_TLACITKO_STLAC = False And ROTACIA_ROTOVANIE = False And KRESLENIE_USECKY_NX = False And ROTACIA_UKONCENA = False And _
        KRESLENIE_BODU = False And KRESLENIE_KRUZNICE = False Then


            If MYS.POSUVAM_ZAOBLENIE_KRUH_PRIAMKA = True Then

                MYS.POSUVAM_ZAOBLENIE_KRUH_PRIAMKA = False

            Else

                If ZAOBLENIE_HRANY_P_K = True And ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 0 Then
                    MsgBox("Definuj kruh a priamku!")
                Else

                    If ZAOBLENIE_HRANY_P_K = True And ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 1 Then
                        MsgBox("Kruh je definovaný. Ešte vyber priamku!")

                    Else

                        If ZAOBLENIE_HRANY_P_K = True And ZAOBLENIE_HRANY_P_K_UDALOST.FAZA = 2 Then

                            ' ListBox1.SelectedIndex indexes ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK, so
                            ' the list rows must line up with that array. A usable variant
                            ' (FUNKCIA_LEGITIMNA) is added as a one-element circle array.
                            ' Otherwise the markers are cleared and the user is asked to choose
                            ' another variant or radius, and the phase stays at 2.
                            If ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(Form_zaobli_piamka_kruh.ListBox1.SelectedIndex).FUNKCIA_LEGITIMNA = True Then

                                Dim ZAOBLENA_HRANA_KRUH(0 To 0) As Form1.KRUH
                                ZAOBLENA_HRANA_KRUH(0) = ZAOBLENIE_KRUH_PRIAMKA_VYSLEDOK(Form_zaobli_piamka_kruh.ListBox1.SelectedIndex).VYSLEDNA_KRUZNICA


                                Call PRIPOJ_KRUZNICE_S_AUTENTICKYMI_ID_DO_KRUZNIC(ZAOBLENA_HRANA_KRUH)

                                ReDim Preserve ZNACKA_BODU(-1)

                                Call PROCEDURA_VYTVOR_HYSTORIU("Zaoblenie kruh priamka")

                                ' ZRUS_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH runs last, after the fillet
                                ' circle has been added and recorded in history.
                                Call ZRUS_INSTRUKCIU_ZAOBLI_PRIAMKA_KRUH()


                            Else

                                ReDim Preserve ZNACKA_BODU(-1)
                                MsgBox("Tento výber zaoblenia nieje možný!" + Environment.NewLine + Environment.NewLine + _
                                       "Zvolte označenie zaoblenia ktoré je reálne vid ikona naľavo v okne: Zaoblenie kruh priamka." + Environment.NewLine + _
                                       "Alebo zmente rárdius.")

                            End If


                        Else

                        End If


                    End If


                End If
            End If

        End If

    End Sub


End Class
