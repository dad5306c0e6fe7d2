' Helper functions for profile objects: elements with a start point, an end point, a "used" flag
' for each end, and an ID held in either an L or a K part. Most of them link elements by comparing
' endpoints with BODY_POROVNAJ_CI_SU_V_TOLERNACII at a fixed tolerance of 0.001. Several return a
' small structure whose JE flag says whether the value beside it is meaningful. Result arrays grow
' one slot at a time with ReDim Preserve. The functions share no state, and input errors only
' raise a MsgBox; execution then carries on.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Math


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " DEFINICIE PREMENNYCH"
    Public PROFIL() As UNIVERZALNY_PROFIL_STR

    '******OBJEKT PROFILU******
    Public Function PRIPOJ_OBJEKT_PROFILU(ByVal CIEL() As OBJEKTY_PROFILU, ByVal ZDROJ() As OBJEKTY_PROFILU, ByVal ID As Integer) As OBJEKTY_PROFILU()
        Dim POCET_PRIPOJENYCH As Integer
        Dim GENERATOR(0 To CIEL.Length - 1) As OBJEKTY_PROFILU
        For i = 0 To GENERATOR.Length - 1
            GENERATOR(i) = CIEL(i)
        Next
        ' The counter starts at -1, so one appended element leaves it at 0. Two or more appended
        ' elements trigger the message, but the enlarged array is still returned.
        POCET_PRIPOJENYCH = -1
        For i = 0 To ZDROJ.Length - 1
            If (ZDROJ(i).JE_L = True) Then
                If ZDROJ(i).L.ID = ID Then
                    ReDim Preserve GENERATOR(0 To GENERATOR.Length - 1 + 1)
                    GENERATOR(GENERATOR.Length - 1) = ZDROJ(i)
                    POCET_PRIPOJENYCH = POCET_PRIPOJENYCH + 1
                    ' An element whose L part matches is appended only once, even if its K part
                    ' also matches.
                    Continue For
                End If
            End If
            If (ZDROJ(i).JE_K = True) Then
                If ZDROJ(i).K.ID = ID Then
                    ReDim Preserve GENERATOR(0 To GENERATOR.Length - 1 + 1)
                    GENERATOR(GENERATOR.Length - 1) = ZDROJ(i)
                    POCET_PRIPOJENYCH = POCET_PRIPOJENYCH + 1
                Else

                    Continue For
                End If
            End If
        Next
        If POCET_PRIPOJENYCH > 0 Then
            MsgBox("Chyba zly pocet.")
        End If
        Return GENERATOR
    End Function

    ''' <summary>
    ''' For each node in U, records its index once for every adjacent pair X(j), X(j+1) that both
    ''' have a used endpoint within 0.001 of that node. A node joining three consecutive elements
    ''' can therefore appear twice. The result is in U order and is empty when nothing matches.
    ''' </summary>
    Public Function PROFILI_PO_SEBE_OBSAHUJU_UZLY_NA_INDEXOCH(ByVal X As OBJEKTY_PROFILU(), ByVal U() As B) As Integer()
        Dim FUNK(-1) As Integer
        ' With fewer than two elements the inner loop never runs, so after the message an empty
        ' array is returned.
        If (X.Length - 1 < 1) Then
            MsgBox("PRILIS KRATKY PROFIL NA SPRACOVANIE")
        End If
        For i = 0 To U.Length - 1
            For j = 0 To X.Length - 2
                Dim BOD_A_L As B = X(j).START_P
                Dim BOD_A_K As B = X(j).END_P
                Dim BOD_B_L As B = X(j + 1).START_P
                Dim BOD_B_K As B = X(j + 1).END_P
                Dim A_BOD_L_POUZIT As Boolean = X(j).START_P_USED
                Dim A_BOD_K_POUZIT As Boolean = X(j).END_P_USED
                Dim B_BOD_L_POUZIT As Boolean = X(j + 1).START_P_USED
                Dim B_BOD_K_POUZIT As Boolean = X(j + 1).END_P_USED
                ' The four checks cover start/start, start/end, end/start and end/end. A
                ' coordinate match whose used flags are not both set falls through to the next
                ' pairing.
                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A_L, U(i), 0.001) = True And BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_B_L, U(i), 0.001) = True Then
                    If A_BOD_L_POUZIT = True And B_BOD_L_POUZIT = True Then
                        ReDim Preserve FUNK(0 To FUNK.Length - 1 + 1)
                        FUNK(FUNK.Length - 1) = i
                        ' Continue For applies to the inner j loop, so the same node is still
                        ' tested against the following pairs.
                        Continue For
                    End If
                End If


                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A_L, U(i), 0.001) = True And BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_B_K, U(i), 0.001) = True Then
                    If A_BOD_L_POUZIT = True And B_BOD_K_POUZIT = True Then
                        ReDim Preserve FUNK(0 To FUNK.Length - 1 + 1)
                        FUNK(FUNK.Length - 1) = i
                        Continue For
                    End If
                End If


                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A_K, U(i), 0.001) = True And BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_B_L, U(i), 0.001) = True Then
                    If A_BOD_K_POUZIT = True And B_BOD_L_POUZIT = True Then
                        ReDim Preserve FUNK(0 To FUNK.Length - 1 + 1)
                        FUNK(FUNK.Length - 1) = i
                        Continue For
                    End If
                End If

                If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_A_K, U(i), 0.001) = True And BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD_B_K, U(i), 0.001) = True Then
                    If A_BOD_K_POUZIT = True And B_BOD_K_POUZIT = True Then
                        ReDim Preserve FUNK(0 To FUNK.Length - 1 + 1)
                        FUNK(FUNK.Length - 1) = i
                    Else
                        Continue For
                    End If
                Else
                    Continue For
                End If

            Next
        Next

        Return FUNK
    End Function

    ''' <summary>
    ''' Returns True when the free end of X touches no start or end point in X_ZBYTKY. An empty
    ''' X_ZBYTKY therefore gives True.
    ''' </summary>
    Public Function OBJEKT_PROFILU_POSLEDNY_NA_ZBYTKOCH(ByVal X As OBJEKTY_PROFILU, ByVal X_ZBYTKY() As OBJEKTY_PROFILU) As Boolean
        Dim FUNK As Boolean = True
        Dim VOLNY_BOD As New B
        Dim ID_PROF As Integer = -1
        ' The free end exists only when exactly one used flag is set. With both set or both clear,
        ' the comparison uses the freshly created B instead.
        If X.START_P_USED = True And X.END_P_USED = False Then
            VOLNY_BOD = X.END_P
        End If
        If X.START_P_USED = False And X.END_P_USED = True Then
            VOLNY_BOD = X.START_P
        End If

        If X.START_P_USED = True And X.END_P_USED = True Then
            MsgBox("OBA BODY SU TRUE CHYBA - NEJE MOZNE URCIT VOLNY BOD")
        End If
        For i = 0 To X_ZBYTKY.Length - 1
            Dim POROVNAJ_L As B = X_ZBYTKY(i).START_P
            Dim POROVNAJ_K As B = X_ZBYTKY(i).END_P
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(VOLNY_BOD, POROVNAJ_L, 0.001) = True Then
                FUNK = False
                Exit For
            End If
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(VOLNY_BOD, POROVNAJ_K, 0.001) = True Then
                FUNK = False
                Exit For
            End If
        Next


        Return FUNK
    End Function

    ''' <summary>
    ''' Builds a new array of the same length, so later ReDim or slot assignment on the result
    ''' leaves the caller's array unchanged. An empty input gives an empty array, because the bounds
    ''' become 0 To -1.
    ''' </summary>
    Public Function SKOPIRUJ_PROFILY(ByVal X() As OBJEKTY_PROFILU) As OBJEKTY_PROFILU()
        Dim FUN(-1) As OBJEKTY_PROFILU
        ReDim Preserve FUN(0 To X.Length - 1)

        For i = 0 To X.Length - 1
            FUN(i) = X(i)

        Next

        Return FUN
    End Function

    Public Function SKOPIRUJ_UZLY(ByVal X() As B) As B()
        Dim FUN(-1) As B
        ReDim Preserve FUN(0 To X.Length - 1)
        For i = 0 To FUN.Length - 1
            FUN(i) = X(i)

        Next

        Return FUN
    End Function

    ''' <summary>
    ''' Looks for an endpoint that PROFIL1 and PROFIL2 share within 0.001 where neither side has
    ''' marked that end as used. Pairings are tried start/start, start/end, end/start, end/end, and
    ''' the point returned is always PROFIL1's.
    ''' </summary>
    Function POSLEDNY_NA_PRVOM(ByVal PROFIL1 As OBJEKTY_PROFILU, ByVal PROFIL2 As OBJEKTY_PROFILU) As POSLEDNY_NA_PRVOM_STRUKTURA
        Dim FUN As POSLEDNY_NA_PRVOM_STRUKTURA
        FUN.JE = False
        FUN.BOD = New B
        Dim KK_Ak As B = PROFIL1.START_P
        Dim KK_Bk As B = PROFIL1.END_P
        Dim KK_Aused As Boolean = PROFIL1.START_P_USED
        Dim KK_Bused As Boolean = PROFIL1.END_P_USED

        Dim KZ_Az As B = PROFIL2.START_P
        Dim KZ_Bz As B = PROFIL2.END_P
        Dim KZ_Ausedz As Boolean = PROFIL2.START_P_USED
        Dim KZ_Busedz As Boolean = PROFIL2.END_P_USED

        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(KK_Ak, KZ_Az, 0.001) = True And KK_Aused = False And KZ_Ausedz = False Then
            FUN.JE = True
            FUN.BOD = KK_Ak
            Return FUN
        ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(KK_Ak, KZ_Bz, 0.001) = True And KK_Aused = False And KZ_Busedz = False Then
            FUN.JE = True
            FUN.BOD = KK_Ak
            Return FUN
        ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(KK_Bk, KZ_Az, 0.001) = True And KK_Bused = False And KZ_Ausedz = False Then
            FUN.JE = True
            FUN.BOD = KK_Bk
            Return FUN
        ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(KK_Bk, KZ_Bz, 0.001) = True And KK_Bused = False And KZ_Busedz = False Then
            FUN.JE = True
            FUN.BOD = KK_Bk
            Return FUN
        End If

        Return FUN
    End Function

    ''' <summary>
    ''' If BOD lies on either endpoint, JE is True and ID comes from K when JE_K is set, otherwise
    ''' from L. The ID stays 0 when neither flag is set. If BOD is on neither end, JE is False.
    ''' </summary>
    Function ID_PROFILU_NA_KTOROM_JE_BOD(ByVal A As OBJEKTY_PROFILU, ByVal BOD As B) As ID_PROFILU_NA_KTOROM_JE_BOD_STRUKTURA
        Dim FUN As ID_PROFILU_NA_KTOROM_JE_BOD_STRUKTURA
        FUN.JE = False
        FUN.ID = 0
        Dim A_L As B = A.START_P
        Dim A_K As B = A.END_P
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, A_L, 0.001) = True Then
            FUN.JE = True
            If A.JE_L = True Then
                FUN.ID = A.L.ID
            End If
            If A.JE_K = True Then
                FUN.ID = A.K.ID
            End If
            Return FUN
        ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(BOD, A_K, 0.001) = True Then
            FUN.JE = True
            If A.JE_L = True Then
                FUN.ID = A.L.ID
            End If
            If A.JE_K = True Then
                FUN.ID = A.K.ID
            End If
            Return FUN
        End If

        Return FUN
    End Function


    ''' <summary>
    ''' Returns the first element whose ID equals ID. Elements with neither JE_L nor JE_K count as
    ''' ID 0, which is why an input of 0 is reported: it would match such an element. When no
    ''' element matches, JE is False and PROFIL is a new empty object.
    ''' </summary>
    Function NAJDI_PROFIL_PODLA_ID(ByVal PROFILY() As OBJEKTY_PROFILU, ByVal ID As Integer) As NAJDI_PROFIL_PODLA_ID_STRUKTURA
        Dim FUN As NAJDI_PROFIL_PODLA_ID_STRUKTURA

        If ID = 0 Then
            MsgBox("CHYBA VSTUPNY ID NESMIE BIT 0")
        End If
        FUN.JE = False
        FUN.PROFIL = New OBJEKTY_PROFILU
        For i = 0 To PROFILY.Length - 1
            Dim PROF_ID As Integer = 0
            If PROFILY(i).JE_L = True Then
                PROF_ID = PROFILY(i).L.ID
            End If
            If PROFILY(i).JE_K = True Then
                PROF_ID = PROFILY(i).K.ID
            End If
            If ID = PROF_ID Then
                FUN.JE = True
                FUN.PROFIL = PROFILY(i)
                Exit For
            End If
        Next
        Return FUN
    End Function

    ''' <summary>
    ''' True when any endpoint of PROFIL1 lies within 0.001 of any endpoint of PROFIL2. Unlike
    ''' POSLEDNY_NA_PRVOM, the used flags are ignored here.
    ''' </summary>
    Public Function PROFIL_NA_PROFILE_SPOLOCNE_BODY(ByVal PROFIL1 As OBJEKTY_PROFILU, ByVal PROFIL2 As OBJEKTY_PROFILU) As Boolean
        Dim FUN As Boolean = False
        Dim A_BOD_L As B = PROFIL1.START_P
        Dim A_BOD_K As B = PROFIL1.END_P
        Dim B_BOD_L As B = PROFIL2.START_P
        Dim B_BOD_K As B = PROFIL2.END_P
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(A_BOD_L, B_BOD_L, 0.001) = True Or BODY_POROVNAJ_CI_SU_V_TOLERNACII(A_BOD_L, B_BOD_K, 0.001) = True Then
            FUN = True
            Return FUN
        End If
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(A_BOD_K, B_BOD_L, 0.001) = True Or BODY_POROVNAJ_CI_SU_V_TOLERNACII(A_BOD_K, B_BOD_K, 0.001) = True Then
            FUN = True
            Return FUN
        End If
        Return FUN
    End Function

    ''' <summary>
    ''' Passes a copy of PROFIL through VYMAZ_OBJEKT_PROFILU_PODLA_ID once for each entry of ID, in
    ''' order, with each call receiving the previous result. An empty ID returns the plain copy.
    ''' </summary>
    Public Function VYMAZ_OBJEKTY_PROFILU_PODLA_ID_POLA(ByVal PROFIL() As OBJEKTY_PROFILU, ByVal ID() As Integer) As OBJEKTY_PROFILU()
        Dim VYSTUP(0 To PROFIL.Length - 1) As OBJEKTY_PROFILU
        For i = 0 To PROFIL.Length - 1
            VYSTUP(i) = PROFIL(i)
        Next
        For j = 0 To ID.Length - 1
            VYSTUP = VYMAZ_OBJEKT_PROFILU_PODLA_ID(VYSTUP, ID(j))

        Next
        Return VYSTUP
    End Function

    ''' <summary>
    ''' Trace for 4: the result starts at 4, is multiplied by 3 and 2, and the factor 1 is skipped,
    ''' giving 24. The input 0 gives 1 and 1 gives 1. Negative inputs skip the loop and return the
    ''' input itself, e.g. -1 returns -1 after the message. 12! = 479001600 is the largest result
    ''' that fits in Integer.
    ''' </summary>
    Function FAKTORIAL(ByVal CISLO As Integer) As Integer
        If CISLO = -1 Then
            MsgBox("CHYBA")

        End If
        Dim VYSLEDOK As Integer = If(CISLO = 0, 1, CISLO)
        For i = 0 To CISLO - 1
            Dim POMOCNY As Integer = CISLO - (i + 1)
            ' The last pass would multiply by 0, so it is skipped.
            If i = CISLO - 1 Then
            Else
                VYSLEDOK = VYSLEDOK * (POMOCNY)

            End If

        Next
        Return VYSLEDOK
    End Function

    ''' <summary>
    ''' Arc length for an angle in degrees: (pi * r / 180) * angle. For example, radius 10 and angle
    ''' 90 give about 15.708.
    ''' </summary>
    Function DLZKA_OBLUKU(ByVal K As KRUH) As Double
        Return ((PI * K.Polomer) / 180) * K.rozstupovy_uhol
    End Function
    ''' <summary>
    ''' Returns the first shared point between segment A (BOD1, BOD2) and segment B, testing A1/B1,
    ''' A1/B2, A2/B1 and A2/B2 within 0.001. The point returned is always A's, and JE stays False
    ''' when the segments share no point.
    ''' </summary>
    Function SPOLOCNY_BOD(ByVal PRVOK_A_BOD1 As B, ByVal PRVOK_A_BOD2 As B, ByVal PRVOK_B_BOD1 As B, ByVal PRVOK_B_BOD2 As B) As SPOLOCNY_BOD_STRUKTURA
        Dim FUN As SPOLOCNY_BOD_STRUKTURA
        FUN.JE = False
        FUN.BOD_SPOLOCNY = New B
        If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVOK_A_BOD1, PRVOK_B_BOD1, 0.001) = True Then
            FUN.JE = True
            FUN.BOD_SPOLOCNY = PRVOK_A_BOD1
            Return FUN
        ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVOK_A_BOD1, PRVOK_B_BOD2, 0.001) = True Then
            FUN.JE = True
            FUN.BOD_SPOLOCNY = PRVOK_A_BOD1
            Return FUN
        ElseIf BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVOK_A_BOD2, PRVOK_B_BOD1, 0.001) = True Then
            FUN.JE = True
            FUN.BOD_SPOLOCNY = PRVOK_A_BOD2
            Return FUN
        Else
            If BODY_POROVNAJ_CI_SU_V_TOLERNACII(PRVOK_A_BOD2, PRVOK_B_BOD2, 0.001) = True Then
                FUN.JE = True
                FUN.BOD_SPOLOCNY = PRVOK_A_BOD2
                Return FUN

            Else
            End If
        End If

        Return FUN

    End Function

#End Region

End Class
