' Computes a rectangular stock outline and handles the panel and menu that open the stock dialogs.
' VYPOCITAJ_POLOTOVAR uses a named entry of NULOVY_BOD in every case, plus either a named profile
' from UNIVERZALNY_PROFIL or four edge parameters. It returns four corners, four edges and a
' diagonal pair of output corners, with each corner given both in the frame produced by
' TRANSFORMUJ_BOD_PODLA_NUL_BODU and in the frame outside it. The INDEX_*_S_NAZVOM lookups turn
' the names stored in the parameters into array positions. PREKLAD_POLOTOVAR copies the PREKLAD_*
' caption strings onto Form_POLOTOVAR, and the menu handler fills Form_LIST_POLOTOVAROV and shows
' it after setting the shared fields it uses.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'PREKLAD
    Public PREKLAD_FORMUALR_POLOTOAVAR As String
    ''' <summary>
    ''' Caption strings for the stock dialog; PREKLAD_POLOTOVAR copies the label, group box, radio
    ''' button, check box and button ones onto Form_POLOTOVAR.
    ''' </summary>
    Public PREKLAD_FORMUALR_POLOTOAVAR_GEOMETRIA_POLOTOVARU As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_GEOMETRICKY_STRED_POLOTOVARU As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_MSG_FUNKCIA_SA_NESPUSTI As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_MSG_NIEJE_ZIADEN_POLOTOVAR As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_MSG_TENTO_NAZOV_UZ_EXISTUJE As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_MSG_V_POSTUPE_UZ_JE_POLOTOVAR As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_LABEL_NAZOV As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_LABEL_NULOVY_BOD As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_GROUPBOX_TYP_DEFINICIE As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_RADIOBUTTON_PRIDAVKOM_JU_PROFILU As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PROFIL As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_X As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_Y As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_RADIOBUTTON_INKREMENTALNE_KU_NUL_BODU As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_Z_PLUS As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_Z_MINUS As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_CHECKBOX_NEVYTVARAT_POLOTOVAR_IBA_GEOMETRIU As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_BUTTON_CANCEL As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_BUTTON_OK As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_LABEL_NUL_BOD_VIAZANY_NA_POSTUP As String
    Public PREKLAD_FORMUALR_POLOTOAVAR_TEXTBOX_NAZOV As String
    'DATA
    'UPRAVA

    'LIST POLOTOVAROV
    Public FORMULAR_LIST_POLOTOVAROV_FORMULAR_ZOBRAZENY As Boolean
    Public FORMULAR_LIST_PROFILOV As Boolean
    Public FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY As Boolean
    ''' <summary>
    ''' The menu handler below sets this to a fixed tag string just before the list form is shown.
    ''' </summary>
    Public FORMULAR_LIST_POLOTOVAROV_RETAZEC_VSTUPU As String

    ''' <summary>
    ''' P_P.TYP picks one of two ways to build the stock: True bounds a profile's points and widens
    ''' the box by allowances, False intersects four lines placed by offsets from the zero point's
    ''' base lines. In both branches B_A..B_D are in the frame returned by
    ''' TRANSFORMUJ_BOD_PODLA_NUL_BODU, and LINE_* join them in the order A, B, C, D and back to A;
    ''' LINE_*_TRANS do the same for the *_TRANS_SPAT corners.
    ''' </summary>
    Public Function VYPOCITAJ_POLOTOVAR(ByVal P_P As PARAMETRE_POLOTOVARU) As PARAMETRE_POLOTOVARU_VYSTUPNE
        ' uUsecka and uKolmicaB are filled only in the TYP = False branch, where they are the zero
        ' point's two base lines.
        Dim uUsecka As New USECKA
        Dim uKolmicaB As New USECKA
        Dim VYSTUP As New PARAMETRE_POLOTOVARU_VYSTUPNE
        If P_P.TYP = True Then 'ak definujem polotovar ako pridavok ku profilu
            Dim NAZOV_PROFILU As String = P_P.NAZOV_PROFILU
            Dim NAZOV_NUL_BODU As String = P_P.NAZOV_NUL_BODU

            ' Both names must exist, because the lookups return -1 for an unknown name and that -1
            ' is used directly as an array index below.
            Dim INDEX_PROFILU As Integer = INDEX_PROFILU_S_NAZVOM(NAZOV_PROFILU)
            Dim INDEX_NUL_BODU As Integer = INDEX_NUL_BODU_S_NAZVOM(NAZOV_NUL_BODU)


            ' Collects every point that can bound the profile; the array starts empty and each
            ' ReDim Preserve grows it by one element.
            Dim uBODY() As B = {}
            'ENTITY
            For x = 0 To UNIVERZALNY_PROFIL(INDEX_PROFILU).POLE_OBJEKTOV.Length - 1

                ' A line entity adds its two end points. An entity that is neither line nor arc
                ' adds nothing, and one flagged as both passes through both blocks.
                If UNIVERZALNY_PROFIL(INDEX_PROFILU).POLE_OBJEKTOV(x).JE_L = True Then 'ak ide o ÚSEČKU rieš ju takto ------------------------------------------------------------------------------------------------------------------------------
                    ReDim Preserve uBODY(uBODY.Length - 1 + 1)
                    uBODY(uBODY.Length - 1) = PARAMETER_L_X1Y1(UNIVERZALNY_PROFIL(INDEX_PROFILU).POLE_OBJEKTOV(x).L)
                    ReDim Preserve uBODY(uBODY.Length - 1 + 1)
                    uBODY(uBODY.Length - 1) = PARAMETER_L_X2Y2(UNIVERZALNY_PROFIL(INDEX_PROFILU).POLE_OBJEKTOV(x).L)
                End If
                If UNIVERZALNY_PROFIL(INDEX_PROFILU).POLE_OBJEKTOV(x).JE_K = True Then 'ak ide o oblúk rieš ju takto --------------------------------------------------------------------------------------------------------------------------------
                    ' This check only shows a message; the arc is still divided and used.
                    If UNIVERZALNY_PROFIL(INDEX_PROFILU).POLE_OBJEKTOV(x).K.rozstupovy_uhol > 360 Then MsgBox("interna chyba!")
                    ' The division points from PARAMETER_C_ROZBIT_NA_PRVKY, called with 36 and 1,
                    ' are followed by the arc's start and end points, so both ends are in the set
                    ' whatever the division returns. Any duplicates this creates do no harm,
                    ' because only the extremes are read later.
                    Dim VYSTUP_ROZDELIT_OBLUK As VYSTUP_ROZDELENIA_OBLUKU = PARAMETER_C_ROZBIT_NA_PRVKY(UNIVERZALNY_PROFIL(INDEX_PROFILU).POLE_OBJEKTOV(x).K, 36, 1)
                    Dim uZOZNAM_BODOV() As B = VYSTUP_ROZDELIT_OBLUK.BODY
                    Dim uKONCOVE_BODY(1) As B
                    uKONCOVE_BODY(0) = PARAMETER_C_START_P(UNIVERZALNY_PROFIL(INDEX_PROFILU).POLE_OBJEKTOV(x).K)
                    uKONCOVE_BODY(1) = PARAMETER_C_END_P(UNIVERZALNY_PROFIL(INDEX_PROFILU).POLE_OBJEKTOV(x).K)

                    'prenesenie vstupov do pola uBODY 
                    For i = 0 To uZOZNAM_BODOV.Length - 1
                        ReDim Preserve uBODY(uBODY.Length - 1 + 1)
                        uBODY(uBODY.Length - 1) = uZOZNAM_BODOV(i)
                    Next
                    For i = 0 To uKONCOVE_BODY.Length - 1
                        ReDim Preserve uBODY(uBODY.Length - 1 + 1)
                        uBODY(uBODY.Length - 1) = uKONCOVE_BODY(i)
                    Next

                End If
            Next
            ' From here on the profile must have produced at least one point, because with an
            ' empty uBODY the sorted arrays are empty and reading their last element fails.
            ReDim Preserve VYSTUP.BODY(uBODY.Length - 1)
            VYSTUP.BODY = uBODY

            ReDim Preserve VYSTUP.BODY_TRANSFORMOVANE(uBODY.Length - 1)
            For i = 0 To VYSTUP.BODY.Length - 1
                ' The bounding box is taken on these converted points, so its sides are parallel
                ' to the axes of the frame that TRANSFORMUJ_BOD_PODLA_NUL_BODU returns.
                VYSTUP.BODY_TRANSFORMOVANE(i) = TRANSFORMUJ_BOD_PODLA_NUL_BODU(VYSTUP.BODY(i), Me.NULOVY_BOD(INDEX_NUL_BODU))
            Next

            'oprava na hodnotu P1 P2 ROH
            Dim uPomocny_X(VYSTUP.BODY.Length - 1) As Double
            Dim uPomocny_Y(VYSTUP.BODY.Length - 1) As Double

            ' X and Y are copied into separate arrays and sorted separately, so the smallest X and
            ' the smallest Y may come from different points, as a bounding box needs. The first
            ' and last elements then give the minimum and maximum.
            For i = 0 To VYSTUP.BODY_TRANSFORMOVANE.Length - 1
                uPomocny_X(i) = VYSTUP.BODY_TRANSFORMOVANE(i).X
                uPomocny_Y(i) = VYSTUP.BODY_TRANSFORMOVANE(i).Y
            Next
            'vytriedenie bodu os X a OS Y
            Array.Sort(uPomocny_X)
            Array.Sort(uPomocny_Y)

            ' Example: converted points (0,0), (40,10) and (25,-5) sort to X 0,25,40 and Y
            ' -5,0,10, which gives max X 40, max Y 10, min X 0 and min Y -5.
            Dim uHORNY_X As Double = uPomocny_X(uPomocny_X.Length - 1)
            Dim uHORNY_Y As Double = uPomocny_Y(uPomocny_Y.Length - 1)
            Dim uSPODNY_X As Double = uPomocny_X(0)
            Dim uSPODNY_Y As Double = uPomocny_Y(0)

            'pridavok 
            uHORNY_X = uHORNY_X + P_P.TYP_TRUE_PRIDAVOK_X
            ' Each allowance is applied on both sides: with allowances X 2 and Y 3 the example
            ' spans X -2 to 42 and Y -8 to 13, so the stock is 2*X wider and 2*Y taller than the
            ' profile. Negative allowances shrink it.
            uHORNY_Y = uHORNY_Y + P_P.TYP_TRUE_PRIDAVOK_Y
            uSPODNY_X = uSPODNY_X - P_P.TYP_TRUE_PRIDAVOK_X
            uSPODNY_Y = uSPODNY_Y - P_P.TYP_TRUE_PRIDAVOK_Y

            ' Corners run from the top right: A (max X, max Y), B (min X, max Y), C (min X, min
            ' Y), D (max X, min Y). In the example A = (42,13) and C = (-2,-8). Popis marks A and
            ' B as the larger side and C and D as the smaller.
            VYSTUP.B_A.Popis = "NAJVACSI"
            VYSTUP.B_A.X = uHORNY_X
            VYSTUP.B_A.Y = uHORNY_Y

            VYSTUP.B_B.Popis = "NAJVACSI"
            VYSTUP.B_B.X = uSPODNY_X
            VYSTUP.B_B.Y = uHORNY_Y

            VYSTUP.B_C.Popis = "NAJMENSI"
            VYSTUP.B_C.X = uSPODNY_X
            VYSTUP.B_C.Y = uSPODNY_Y

            VYSTUP.B_D.Popis = "NAJMENSI"
            VYSTUP.B_D.X = uHORNY_X
            VYSTUP.B_D.Y = uSPODNY_Y
            'TRANSFORMACIA
            VYSTUP.B_A_TRANS_SPAT = TRANSFORMUJ_NASPAT(Me.NULOVY_BOD(INDEX_NUL_BODU), VYSTUP.B_A)
            ' Each corner goes through TRANSFORMUJ_NASPAT on its own, and the results are stored
            ' apart from B_A..B_D, which keep the converted values.
            VYSTUP.B_B_TRANS_SPAT = TRANSFORMUJ_NASPAT(Me.NULOVY_BOD(INDEX_NUL_BODU), VYSTUP.B_B)
            VYSTUP.B_C_TRANS_SPAT = TRANSFORMUJ_NASPAT(Me.NULOVY_BOD(INDEX_NUL_BODU), VYSTUP.B_C)
            VYSTUP.B_D_TRANS_SPAT = TRANSFORMUJ_NASPAT(Me.NULOVY_BOD(INDEX_NUL_BODU), VYSTUP.B_D)
            'rebricka polotovaru vytvoril som uesecky 
            VYSTUP.LINE_A.Nazov = "LINE_A"
            ' LINE_A..LINE_D close the rectangle A-B-C-D-A from the converted corners;
            ' LINE_*_TRANS below follow the same order on the corners returned by
            ' TRANSFORMUJ_NASPAT.
            VYSTUP.LINE_A.X1 = VYSTUP.B_A.X
            VYSTUP.LINE_A.Y1 = VYSTUP.B_A.Y
            VYSTUP.LINE_A.X2 = VYSTUP.B_B.X
            VYSTUP.LINE_A.Y2 = VYSTUP.B_B.Y
            VYSTUP.LINE_B.Nazov = "LINE_B"
            VYSTUP.LINE_B.X1 = VYSTUP.B_B.X
            VYSTUP.LINE_B.Y1 = VYSTUP.B_B.Y
            VYSTUP.LINE_B.X2 = VYSTUP.B_C.X
            VYSTUP.LINE_B.Y2 = VYSTUP.B_C.Y
            VYSTUP.LINE_C.Nazov = "LINE_C"
            VYSTUP.LINE_C.X1 = VYSTUP.B_C.X
            VYSTUP.LINE_C.Y1 = VYSTUP.B_C.Y
            VYSTUP.LINE_C.X2 = VYSTUP.B_D.X
            VYSTUP.LINE_C.Y2 = VYSTUP.B_D.Y
            VYSTUP.LINE_D.Nazov = "LINE_D"
            VYSTUP.LINE_D.X1 = VYSTUP.B_D.X
            VYSTUP.LINE_D.Y1 = VYSTUP.B_D.Y
            VYSTUP.LINE_D.X2 = VYSTUP.B_A.X
            VYSTUP.LINE_D.Y2 = VYSTUP.B_A.Y
            'rebricka polotovaru TRANSFORMACNE
            VYSTUP.LINE_A_TRANS.Nazov = "LINE_A_TRANS_SPAT"
            VYSTUP.LINE_A_TRANS.X1 = VYSTUP.B_A_TRANS_SPAT.X
            VYSTUP.LINE_A_TRANS.Y1 = VYSTUP.B_A_TRANS_SPAT.Y
            VYSTUP.LINE_A_TRANS.X2 = VYSTUP.B_B_TRANS_SPAT.X
            VYSTUP.LINE_A_TRANS.Y2 = VYSTUP.B_B_TRANS_SPAT.Y
            VYSTUP.LINE_B_TRANS.Nazov = "LINE_B_TRANS_SPAT"
            VYSTUP.LINE_B_TRANS.X1 = VYSTUP.B_B_TRANS_SPAT.X
            VYSTUP.LINE_B_TRANS.Y1 = VYSTUP.B_B_TRANS_SPAT.Y
            VYSTUP.LINE_B_TRANS.X2 = VYSTUP.B_C_TRANS_SPAT.X
            VYSTUP.LINE_B_TRANS.Y2 = VYSTUP.B_C_TRANS_SPAT.Y
            VYSTUP.LINE_C_TRANS.Nazov = "LINE_C_TRANS_SPAT"
            VYSTUP.LINE_C_TRANS.X1 = VYSTUP.B_C_TRANS_SPAT.X
            VYSTUP.LINE_C_TRANS.Y1 = VYSTUP.B_C_TRANS_SPAT.Y
            VYSTUP.LINE_C_TRANS.X2 = VYSTUP.B_D_TRANS_SPAT.X
            VYSTUP.LINE_C_TRANS.Y2 = VYSTUP.B_D_TRANS_SPAT.Y
            VYSTUP.LINE_D_TRANS.Nazov = "LINE_D_TRANS_SPAT"
            VYSTUP.LINE_D_TRANS.X1 = VYSTUP.B_D_TRANS_SPAT.X
            VYSTUP.LINE_D_TRANS.Y1 = VYSTUP.B_D_TRANS_SPAT.Y
            VYSTUP.LINE_D_TRANS.X2 = VYSTUP.B_A_TRANS_SPAT.X
            VYSTUP.LINE_D_TRANS.Y2 = VYSTUP.B_A_TRANS_SPAT.Y

            'vystupne parametre pre zadanie polotovaru do HEIDENHAIN
            VYSTUP.VYSTUP_ROH1_HEIDENHAIN_X = VYSTUP.B_A.X
            ' The two output corners are the diagonal pair A (largest X and Y) and C (smallest),
            ' taken from the converted corners. The Z values are copied unchanged from the upper
            ' and lower Z allowances.
            VYSTUP.VYSTUP_ROH1_HEIDENHAIN_Y = VYSTUP.B_A.Y
            VYSTUP.VYSTUP_ROH1_HEIDENHAIN_Z = P_P.PRIDAVOK_HORNY_Z

            VYSTUP.VYSTUP_ROH2_HEIDENHAIN_X = VYSTUP.B_C.X
            VYSTUP.VYSTUP_ROH2_HEIDENHAIN_Y = VYSTUP.B_C.Y
            VYSTUP.VYSTUP_ROH2_HEIDENHAIN_Z = P_P.PRIDAVOK_SPODNY_Z

        End If
        If P_P.TYP = False Then 'ak definujem polotovar ako defaultny
            Dim NAZOV_NUL_BODU As String = P_P.NAZOV_NUL_BODU
            Dim INDEX_NUL_BODU As Integer = INDEX_NUL_BODU_S_NAZVOM(NAZOV_NUL_BODU)

            ' This mode uses no profile, so both point arrays become zero-length (upper bound -1).
            ReDim Preserve VYSTUP.BODY(-1)
            ReDim Preserve VYSTUP.BODY_TRANSFORMOVANE(-1)
            'definicia uziek 

            uUsecka.Nazov = "USECKA_ROVINY_X"
            ' The first base line runs from the zero point's POCIATOK to its SMER point.
            uUsecka.X1 = NULOVY_BOD(INDEX_NUL_BODU).POCIATOK.X
            uUsecka.Y1 = NULOVY_BOD(INDEX_NUL_BODU).POCIATOK.Y
            uUsecka.X2 = NULOVY_BOD(INDEX_NUL_BODU).SMER.X
            uUsecka.Y2 = NULOVY_BOD(INDEX_NUL_BODU).SMER.Y

            ' The second base line starts at the same POCIATOK, at the first line's angle plus 90;
            ' a first line at 30 gives 120. Its end point comes from COS_ALFA_ZMENENY and
            ' SIN_ALFA_ZMENENY of that angle with 50.
            Dim uUHOL_AKTUALNY As Double = uhol_vektora_v_rovine360(NULOVY_BOD(INDEX_NUL_BODU).POCIATOK.X, NULOVY_BOD(INDEX_NUL_BODU).POCIATOK.Y, NULOVY_BOD(INDEX_NUL_BODU).SMER.X, NULOVY_BOD(INDEX_NUL_BODU).SMER.Y)


            Dim uUHOL_NOVY As Double = uUHOL_AKTUALNY + 90

            uKolmicaB.Nazov = "USECKA_ROVINY_Y"
            uKolmicaB.X1 = NULOVY_BOD(INDEX_NUL_BODU).POCIATOK.X
            uKolmicaB.Y1 = NULOVY_BOD(INDEX_NUL_BODU).POCIATOK.Y
            uKolmicaB.X2 = NULOVY_BOD(INDEX_NUL_BODU).POCIATOK.X + COS_ALFA_ZMENENY(uUHOL_NOVY, 50)
            uKolmicaB.Y2 = NULOVY_BOD(INDEX_NUL_BODU).POCIATOK.Y + SIN_ALFA_ZMENENY(uUHOL_NOVY, 50)

            'výpočty ------------------------------------
            Dim uKolmica_X1 As USECKA = KOLMICA(uUsecka, False, False, False, True, False, False, 20, P_P.TYP_FALSE_PARAMETER_X1, 2)
            Dim uKolmica_Y1 As USECKA = KOLMICA(uKolmicaB, False, False, False, True, False, False, 20, P_P.TYP_FALSE_PARAMETER_Y1, 2)

            Dim uKolmica_X2 As USECKA = KOLMICA(uUsecka, False, False, False, True, False, False, 20, P_P.TYP_FALSE_PARAMETER_X2, 2)
            Dim uKolmica_Y2 As USECKA = KOLMICA(uKolmicaB, False, False, False, True, False, False, 20, P_P.TYP_FALSE_PARAMETER_Y2, 2)

            ' Consecutive corners share a line, which keeps the closed order A-B-C-D: A = X1 with
            ' Y1, B = Y1 with X2, C = X2 with Y2, D = Y2 with X1.
            Dim B_A_POM As B = priesecnik(uKolmica_X1, uKolmica_Y1)
            Dim B_B_POM As B = priesecnik(uKolmica_Y1, uKolmica_X2)
            Dim B_C_POM As B = priesecnik(uKolmica_X2, uKolmica_Y2)
            Dim B_D_POM As B = priesecnik(uKolmica_Y2, uKolmica_X1)


            ' In this branch the raw intersections become the *_TRANS_SPAT corners. The Popis
            ' labels follow corner position only, whatever the sizes of X1, X2, Y1 and Y2.
            VYSTUP.B_A_TRANS_SPAT.Popis = "NAJVACSI"
            VYSTUP.B_A_TRANS_SPAT.X = B_A_POM.X
            VYSTUP.B_A_TRANS_SPAT.Y = B_A_POM.Y

            VYSTUP.B_B_TRANS_SPAT.Popis = "NAJVACSI"
            VYSTUP.B_B_TRANS_SPAT.X = B_B_POM.X
            VYSTUP.B_B_TRANS_SPAT.Y = B_B_POM.Y

            VYSTUP.B_C_TRANS_SPAT.Popis = "NAJMENSI"
            VYSTUP.B_C_TRANS_SPAT.X = B_C_POM.X
            VYSTUP.B_C_TRANS_SPAT.Y = B_C_POM.Y

            VYSTUP.B_D_TRANS_SPAT.Popis = "NAJMENSI"
            VYSTUP.B_D_TRANS_SPAT.X = B_D_POM.X
            VYSTUP.B_D_TRANS_SPAT.Y = B_D_POM.Y

            'vypocet polotovaru 2
            VYSTUP.B_A = TRANSFORMUJ_BOD_PODLA_NUL_BODU(VYSTUP.B_A_TRANS_SPAT, NULOVY_BOD(INDEX_NUL_BODU))
            ' The forward conversion gives B_A..B_D from the intersections, so B_A..B_D hold
            ' converted corners in both branches, and code reading them gets the same frame
            ' whichever TYP was used.
            VYSTUP.B_B = TRANSFORMUJ_BOD_PODLA_NUL_BODU(VYSTUP.B_B_TRANS_SPAT, NULOVY_BOD(INDEX_NUL_BODU))
            VYSTUP.B_C = TRANSFORMUJ_BOD_PODLA_NUL_BODU(VYSTUP.B_C_TRANS_SPAT, NULOVY_BOD(INDEX_NUL_BODU))
            VYSTUP.B_D = TRANSFORMUJ_BOD_PODLA_NUL_BODU(VYSTUP.B_D_TRANS_SPAT, NULOVY_BOD(INDEX_NUL_BODU))

            ' The edges are rebuilt from the converted corners in the same A-B-C-D-A order as the
            ' other branch.
            VYSTUP.LINE_A.Nazov = "LINE_A"
            VYSTUP.LINE_A.X1 = VYSTUP.B_A.X
            VYSTUP.LINE_A.Y1 = VYSTUP.B_A.Y
            VYSTUP.LINE_A.X2 = VYSTUP.B_B.X
            VYSTUP.LINE_A.Y2 = VYSTUP.B_B.Y

            VYSTUP.LINE_B.Nazov = "LINE_B"
            VYSTUP.LINE_B.X1 = VYSTUP.B_B.X
            VYSTUP.LINE_B.Y1 = VYSTUP.B_B.Y
            VYSTUP.LINE_B.X2 = VYSTUP.B_C.X
            VYSTUP.LINE_B.Y2 = VYSTUP.B_C.Y

            VYSTUP.LINE_C.Nazov = "LINE_C"
            VYSTUP.LINE_C.X1 = VYSTUP.B_C.X
            VYSTUP.LINE_C.Y1 = VYSTUP.B_C.Y
            VYSTUP.LINE_C.X2 = VYSTUP.B_D.X
            VYSTUP.LINE_C.Y2 = VYSTUP.B_D.Y

            VYSTUP.LINE_D.Nazov = "LINE_D"
            VYSTUP.LINE_D.X1 = VYSTUP.B_D.X
            VYSTUP.LINE_D.Y1 = VYSTUP.B_D.Y
            VYSTUP.LINE_D.X2 = VYSTUP.B_A.X
            VYSTUP.LINE_D.Y2 = VYSTUP.B_A.Y

            'transformacne - line
            VYSTUP.LINE_A_TRANS.Nazov = "LINE_A_TRANS_SPAT"
            VYSTUP.LINE_A_TRANS.X1 = VYSTUP.B_A_TRANS_SPAT.X
            VYSTUP.LINE_A_TRANS.Y1 = VYSTUP.B_A_TRANS_SPAT.Y
            VYSTUP.LINE_A_TRANS.X2 = VYSTUP.B_B_TRANS_SPAT.X
            VYSTUP.LINE_A_TRANS.Y2 = VYSTUP.B_B_TRANS_SPAT.Y

            VYSTUP.LINE_B_TRANS.Nazov = "LINE_B_TRANS_SPAT"
            VYSTUP.LINE_B_TRANS.X1 = VYSTUP.B_B_TRANS_SPAT.X
            VYSTUP.LINE_B_TRANS.Y1 = VYSTUP.B_B_TRANS_SPAT.Y
            VYSTUP.LINE_B_TRANS.X2 = VYSTUP.B_C_TRANS_SPAT.X
            VYSTUP.LINE_B_TRANS.Y2 = VYSTUP.B_C_TRANS_SPAT.Y

            VYSTUP.LINE_C_TRANS.Nazov = "LINE_C_TRANS_SPAT"
            VYSTUP.LINE_C_TRANS.X1 = VYSTUP.B_C_TRANS_SPAT.X
            VYSTUP.LINE_C_TRANS.Y1 = VYSTUP.B_C_TRANS_SPAT.Y
            VYSTUP.LINE_C_TRANS.X2 = VYSTUP.B_D_TRANS_SPAT.X
            VYSTUP.LINE_C_TRANS.Y2 = VYSTUP.B_D_TRANS_SPAT.Y

            VYSTUP.LINE_D_TRANS.Nazov = "LINE_D_TRANS_SPAT"
            VYSTUP.LINE_D_TRANS.X1 = VYSTUP.B_D_TRANS_SPAT.X
            VYSTUP.LINE_D_TRANS.Y1 = VYSTUP.B_D_TRANS_SPAT.Y
            VYSTUP.LINE_D_TRANS.X2 = VYSTUP.B_A_TRANS_SPAT.X
            VYSTUP.LINE_D_TRANS.Y2 = VYSTUP.B_A_TRANS_SPAT.Y

            'vystupne parametre pre zadanie polotovaru do HEIDENHAIN
            VYSTUP.VYSTUP_ROH1_HEIDENHAIN_X = VYSTUP.B_A.X
            ' This is the same diagonal pair A and C as in the other branch, with Z copied from
            ' the allowances.
            VYSTUP.VYSTUP_ROH1_HEIDENHAIN_Y = VYSTUP.B_A.Y
            VYSTUP.VYSTUP_ROH1_HEIDENHAIN_Z = P_P.PRIDAVOK_HORNY_Z

            VYSTUP.VYSTUP_ROH2_HEIDENHAIN_X = VYSTUP.B_C.X
            VYSTUP.VYSTUP_ROH2_HEIDENHAIN_Y = VYSTUP.B_C.Y
            VYSTUP.VYSTUP_ROH2_HEIDENHAIN_Z = P_P.PRIDAVOK_SPODNY_Z

        End If
        Return VYSTUP
    End Function


    ''' <summary>
    ''' Linear search that returns the index of the first profile whose NAZOV equals the given name,
    ''' or -1 when none does or the array has no elements. When names repeat, the later entries are
    ''' never found.
    ''' </summary>
    Public Function INDEX_PROFILU_S_NAZVOM(ByVal NAZOV As String) As Integer
        INDEX_PROFILU_S_NAZVOM = -1
        For x = 0 To UNIVERZALNY_PROFIL.Length - 1
            If NAZOV = UNIVERZALNY_PROFIL(x).NAZOV Then
                INDEX_PROFILU_S_NAZVOM = x
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Same first-match search over NULOVY_BOD; VYPOCITAJ_POLOTOVAR uses the result as an index
    ''' with no check for -1.
    ''' </summary>
    Public Function INDEX_NUL_BODU_S_NAZVOM(ByVal NAZOV As String) As Integer
        INDEX_NUL_BODU_S_NAZVOM = -1
        For x = 0 To NULOVY_BOD.Length - 1
            If NAZOV = NULOVY_BOD(x).NAZOV Then
                INDEX_NUL_BODU_S_NAZVOM = x
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Same search over POLOTOVAR, matching the name held in each entry's input parameters, which
    ''' is also the text the list form's combo box shows.
    ''' </summary>
    Public Function INDEX_POLOTOVARU_S_NAZVOM(ByVal NAZOV As String) As Integer
        INDEX_POLOTOVARU_S_NAZVOM = -1
        For x = 0 To POLOTOVAR.Length - 1
            If NAZOV = POLOTOVAR(x).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU Then
                INDEX_POLOTOVARU_S_NAZVOM = x
                Exit For
            End If
        Next
    End Function


    ''' <summary>
    ''' Works as a toggle: when FORMULAR_OPERACIA_POLOTOVAR is True a click only cancels all
    ''' instructions. Otherwise it cancels them and then starts the stock instruction, and those two
    ''' calls must keep this order.
    ''' </summary>
    Private Sub Panel_POLOTOVAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel_POLOTOVAR.Click
        If FORMULAR_OPERACIA_POLOTOVAR = True Then
            Call ZRUS_VSETKY_INSTRUKCIE()
        Else
            Call ZRUS_VSETKY_INSTRUKCIE()
            Call ZAVED_INSTRUKCIU_POLOTOVAR()
        End If
    End Sub

    ''' <summary>
    ''' Copies the PREKLAD_* strings onto Form_POLOTOVAR, so it must run after those fields hold
    ''' their text. In edit mode the notice is set and the name box is left alone; otherwise the
    ''' notice is cleared and the name box is overwritten with the default name, which loses any
    ''' name entered before this call.
    ''' </summary>
    Sub PREKLAD_POLOTOVAR()

        Form_POLOTOVAR.Text = PREKLAD_FORMUALR_POLOTOAVAR
        Form_POLOTOVAR.Label_nazov.Text = PREKLAD_FORMUALR_POLOTOAVAR_LABEL_NAZOV
        Form_POLOTOVAR.Label_nul_bod.Text = PREKLAD_FORMUALR_POLOTOAVAR_LABEL_NULOVY_BOD
        Form_POLOTOVAR.GroupBox_typ_definicie.Text = PREKLAD_FORMUALR_POLOTOAVAR_GROUPBOX_TYP_DEFINICIE
        Form_POLOTOVAR.RadioButton_pridavkom_ku_profilu.Text = PREKLAD_FORMUALR_POLOTOAVAR_RADIOBUTTON_PRIDAVKOM_JU_PROFILU
        Form_POLOTOVAR.Label_PROFIL.Text = PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PROFIL
        Form_POLOTOVAR.Label_PRIDAVOK_X.Text = PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_X
        Form_POLOTOVAR.Label_pridavok_y.Text = PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_Y
        Form_POLOTOVAR.RadioButton_inkrementalne_ku_nul_bodu.Text = PREKLAD_FORMUALR_POLOTOAVAR_RADIOBUTTON_INKREMENTALNE_KU_NUL_BODU
        Form_POLOTOVAR.Label_pridavok_z_plus.Text = PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_Z_PLUS
        Form_POLOTOVAR.Label_pridavok_z_minus.Text = PREKLAD_FORMUALR_POLOTOAVAR_LABEL_PRIDAVOK_Z_MINUS
        Form_POLOTOVAR.CheckBox_nevytvarat_polotovar_iba_geometriu.Text = PREKLAD_FORMUALR_POLOTOAVAR_CHECKBOX_NEVYTVARAT_POLOTOVAR_IBA_GEOMETRIU
        Form_POLOTOVAR.Button_zrus.Text = PREKLAD_FORMUALR_POLOTOAVAR_BUTTON_CANCEL
        Form_POLOTOVAR.Button_polotovar_ok.Text = PREKLAD_FORMUALR_POLOTOAVAR_BUTTON_OK
        If FORMULAR_OPERACIA_POLOTOVAR_UPRAVA = True Then
            Form_POLOTOVAR.Label_upozornenie.Text = PREKLAD_FORMUALR_POLOTOAVAR_LABEL_NUL_BOD_VIAZANY_NA_POSTUP
        Else
            Form_POLOTOVAR.Label_upozornenie.Text = ""
            Form_POLOTOVAR.TextBox_polotovar_nazov.Text = PREKLAD_FORMUALR_POLOTOAVAR_TEXTBOX_NAZOV
        End If

    End Sub

    Private Sub ZoznamPolotovarovToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoznamPolotovarovToolStripMenuItem.Click
        ' With no stock entries the length is 0 and cislo is -1, so only a message is shown and
        ' the list form is not opened.
        Dim cislo As Integer = POLOTOVAR.Length - 1
        If cislo = -1 Then
            MsgBox("Nieje žiaden polotovar!")
            Exit Sub
        End If

        'naplnenie comboboxu
        Form_LIST_POLOTOVAROV.ComboBox1.Items.Clear()
        ' The combo box is cleared first so that reopening it does not repeat names. Items follow
        ' POLOTOVAR order, so a combo index equals the array index, and the last entry is
        ' preselected.
        For x = 0 To POLOTOVAR.Length - 1
            Form_LIST_POLOTOVAROV.ComboBox1.Items.Add(POLOTOVAR(x).VSTUPNE_PARAMETRE_POLOTOVARU.NAZOV_POLOTOVARU)
        Next
        Form_LIST_POLOTOVAROV.ComboBox1.SelectedIndex = POLOTOVAR.Length - 1

        'oprava lokacie formuaru
        Me.FORMULAR_LIST_POLOTOVAROV_FORMULAR_ZOBRAZENY = True
        ' The list form is placed 200 to the right of and 150 below the main form's top-left
        ' corner; a main form at (100,80) puts it at (300,230).
        Dim bod As Point = New Point
        bod.X = Me.Location.X + 200
        bod.Y = Me.Location.Y + 150
        Form_LIST_POLOTOVAROV.Location = bod
        ' The shown flag and this tag are both set before Show, so they already hold these values
        ' when the list form opens.
        Me.FORMULAR_LIST_POLOTOVAROV_RETAZEC_VSTUPU = "UPRAVIT_POLOTOVAR_Z_HLAVNEHO_FORMULARA"

        'zobrazenie formulaura
        Form_LIST_POLOTOVAROV.Show()

    End Sub

End Class
