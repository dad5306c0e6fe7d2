' Opens the procedure window from the menu and turns every procedure into one text string for
' saving. The menu handler checks the shared POSTUP array first. If it is empty, the user may
' create a first procedure, but only if NULOVY_BOD already holds at least one zero point. If
' POSTUP has entries, Form_POSTUP is filled with procedure names and the shared bitmaps, then
' shown. PRIPRAV_RETAZEC_POSTUPU walks POSTUP and its OPERACIE_FREZA and calls seven helpers; each
' helper returns one tagged section for one operation. NULOVY_BOD_PODLA_NAZVU finds a zero point
' by its name.
Imports System.IO.Ports
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    'Definicia Premennych


    Public FORMULAR_POSTUP_ZOBRAZENY As Boolean
    ''' <summary>
    ''' Set to 0 when the user is offered a new procedure because none exists, and to 1 when
    ''' Form_POSTUP is filled and shown.
    ''' </summary>
    Public FORMULAR_POSTUP_FAZA As Integer


    ''' <summary>
    ''' Tool icons come in pairs, a plain image and an _ON image; the menu handler here assigns only
    ''' the plain ones to the Form_POSTUP panels.
    ''' </summary>
    Public TOOL_VR As Bitmap
    Public TOOL_VR_ON As Bitmap
    Public TOOL_ZAVITNIK As Bitmap
    Public TOOL_ZAVITNIK_ON As Bitmap
    Public TOOL_FR As Bitmap
    Public TOOL_FR_ON As Bitmap
    Public TOOL_FR_T As Bitmap
    Public TOOL_FR_T_ON As Bitmap
    Public TOOL_FR_ZAV As Bitmap
    Public TOOL_FR_ZAV_ON As Bitmap
    Public TOOL_POLOTOVAR As Bitmap
    Public TOOL_POLOTOVAR_ON As Bitmap

    ''' <summary>
    ''' Images for the zero point panel and for the move, delete and copy buttons of Form_POSTUP. If
    ''' one is still Nothing, the control simply shows no image.
    ''' </summary>
    Public POSTUP_NUL_BOD As Bitmap
    Public POSTUP_DOWN_ARROW As Bitmap
    Public POSTUP_UP_ARROW As Bitmap
    Public POSTUP_DELETE_ITEM As Bitmap
    Public POSTUP_COPY_ITEM As Bitmap

    Private Sub NovýPosupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovýPosupToolStripMenuItem.Click
        'MIESTO PRE VYKONANIE CODU PRI SELECTOVANI Novy POSTUP v Menu
        'ak nieje vytvorený este žiadny postup....


        If POSTUP.Length - 1 = -1 Then

            FORMULAR_POSTUP_FAZA = 0
            ' Only Yes and No are handled; with YesNo buttons these are the only results the box
            ' can return.
            Dim odpoved_novy_postup = MessageBox.Show("Nieje žiaden postup. Chceťe vytvoriť", "Nový postup", MessageBoxButtons.YesNo)


            If odpoved_novy_postup = Windows.Forms.DialogResult.Yes Then
                'Volba ANO
                'najprv overím ci vôbec je už nejaký nulový bod vytvorený
                If NULOVY_BOD.Length - 1 = -1 Then
                    ' Žiadny nulový bod nieje vytvorený
                    'v takomto prípade sa nemôže vytvoriť Postup lebo každý postup musí začínať a nástrojového bodu a nulového bodu
                    MsgBox("Nieje vytvorený žiaden nulový bod a teda nieje možné vytvoriť ani nový postup")

                    ' A procedure needs a zero point, so without any zero point the handler stops
                    ' here and Form_NOVY_POSTUP is never opened.
                    Exit Sub
                Else
                    ' Máme vytvorens nejakí nulový bod alebo body tak môžeme vytvoriť postup 
                    NOVY_POSTUP = True
                    NOVY_POSTUP_FORMULAR_ZOBRAZENY = True

                    ' The zero point list is rebuilt on every call, so names added since the last
                    ' opening appear and old entries are not duplicated.
                    Form_NOVY_POSTUP.ComboBox1.Items.Clear()
                    For i As Integer = 0 To NULOVY_BOD.Length - 1
                        Form_NOVY_POSTUP.ComboBox1.Items.Add(NULOVY_BOD(i).NAZOV)
                    Next
                    ' Index 0 always exists here, because this branch runs only when NULOVY_BOD
                    ' has at least one element.
                    Form_NOVY_POSTUP.ComboBox1.SelectedIndex = 0
                    ' Show is modeless, so the handler continues at once. The POSTUP check below
                    ' is evaluated separately and is not an Else branch, so the procedure window
                    ' opens only if POSTUP already has an entry at that point.
                    Form_NOVY_POSTUP.Show()

                End If

            ElseIf odpoved_novy_postup = Windows.Forms.DialogResult.No Then
                'VOLBA NIE
                Exit Sub

            End If
        End If

        ' This condition means POSTUP.Length is at least 1. It makes SelectedIndex = 0 below
        ' valid.
        If POSTUP.Length - 1 > -1 Then
            FORMULAR_POSTUP = True
            FORMULAR_POSTUP_ZOBRAZENY = True
            FORMULAR_POSTUP_FAZA = 1

            ' The list is cleared before it is filled, so repeated menu clicks do not stack
            ' duplicate procedure names.
            Form_POSTUP.ComboBox_POSTUP.Items.Clear()

            For i As Integer = 0 To POSTUP.Length - 1
                Form_POSTUP.ComboBox_POSTUP.Items.Add(POSTUP(i).NAZOV_POSTUPU)
            Next
            Form_POSTUP.ComboBox_POSTUP.SelectedIndex = 0

            Form_POSTUP.Panel_IKONA_NUL_BOD.BackgroundImage = POSTUP_NUL_BOD
            Form_POSTUP.Panel_nastroj_vrtak.BackgroundImage = TOOL_VR
            Form_POSTUP.Panel_nastroj_freza.BackgroundImage = TOOL_FR
            Form_POSTUP.Panel_nastroj_T_fr.BackgroundImage = TOOL_FR_T
            Form_POSTUP.Panel_nastroj_FR_ZAV.BackgroundImage = TOOL_FR_ZAV
            Form_POSTUP.Panel_nastroj_POLOTOVAR.BackgroundImage = TOOL_POLOTOVAR
            Form_POSTUP.Panel_nastroj_ZAVITNIK.BackgroundImage = TOOL_ZAVITNIK

            Form_POSTUP.Button_up_arrow.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_up_arrow.FlatAppearance.BorderSize = 0
            ' With a flat style, zero border and a hover colour equal to the normal back colour,
            ' the button shows only its background image and does not change on mouse over.
            Form_POSTUP.Button_up_arrow.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_up_arrow.BackColor
            Form_POSTUP.Button_up_arrow.BackgroundImage = POSTUP_UP_ARROW

            Form_POSTUP.Button_down_arrow.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_down_arrow.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_down_arrow.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_down_arrow.BackColor
            Form_POSTUP.Button_down_arrow.BackgroundImage = POSTUP_DOWN_ARROW

            Form_POSTUP.Button_delete_item.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_delete_item.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_delete_item.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_delete_item.BackColor
            Form_POSTUP.Button_delete_item.BackgroundImage = POSTUP_DELETE_ITEM

            Form_POSTUP.Button_copy_item.FlatStyle = FlatStyle.Flat
            Form_POSTUP.Button_copy_item.FlatAppearance.BorderSize = 0
            Form_POSTUP.Button_copy_item.FlatAppearance.MouseOverBackColor = Form_POSTUP.Button_copy_item.BackColor
            Form_POSTUP.Button_copy_item.BackgroundImage = POSTUP_COPY_ITEM



            Form_POSTUP.ComboBox_POSTUP.SelectedIndex = 0

            FORMULAR_POSTUP = True
            FORMULAR_POSTUP_FAZA = 1
            FORMULAR_POSTUP_ZOBRAZENY = True

            Dim lok As New Point
            ' The window is placed relative to the main form. For example, a main form at (100,
            ' 50) puts Form_POSTUP at (300, 300).
            lok.X = Location.X + 200
            lok.Y = Location.Y + 250


            Form_POSTUP.Location = (New Point(lok))
            Form_POSTUP.Show()

        End If
    End Sub


    Public Function PRIPRAV_RETAZEC_POSTUPU() As String
        Dim Retazec As String = ""
        'vytvorím usporiadaný reťazec pre uloženie pre celý postup

        For i As Integer = 0 To POSTUP.Length - 1

            Retazec = Retazec & "[@POSTUP]" & "NAZOV_POSTUPU" & "[" & _
                                 POSTUP(i).NAZOV_POSTUPU & "]" & "NAZOV_NUL_BODU" & "[" & _
                                 POSTUP(i).NUL_BOD.NAZOV & "]" & "OP" & "=:["

            'pre každý postup mám definovaný nulový bod a môže obsahovať viac operácii

            For j As Integer = 0 To POSTUP(i).OPERACIE_FREZA.Length - 1
                'treba vytvoriť Cast reťazca pre každú jednu operáciu
                Dim RT_CHLADENIE As String = PRIPRAV_RETAZEC_CHLADENIA_PRE_UKLADANIE_POSTUPU(i, j)
                ' Sections are always joined in the order CH, B, J, I, D, S, P. A helper whose
                ' data is empty returns "", so a missing tag pair means that data is absent.
                Dim rt_bodov As String = PRIPRAV_RETAZEC_BODOV_PRE_UKLADANIE_POSTUPU(i, j)
                Dim rt_prepinacov As String = PRIPRAV_RETAZEC_PREPINACOU_PRE_UKLADANIE_POSTUPU(i, j)
                Dim rt_celich_cisel As String = PRIPRAV_RETAZEC_CELICH_CISEL_PRE_UKLADANIE_POSTUPU(i, j)
                Dim rt_plavajucich_cisel As String = PRIPRAV_RETAZEC_PLAVAJUCICH_CISEL_PRE_UKLADANIE_POSTUPU(i, j)
                Dim rt_retazcou As String = PRIPRAV_RETAZEC_RETAZCOU_PRE_UKLADANIE_POSTUPU(i, j)
                Dim rt_vystupnych_profilov As String = PRIPRAV_RETAZEC_VYSTUPNYCH_PROFILOV_PRE_UKLADANIE_POSTUPU(i, j)

                ' Each operation becomes a "{...}" block. The block starts with the OPERACIA value
                ' and "*", followed by the sections. Blocks follow each other with no separator
                ' between them.
                Dim Retazec_Postupu_Jednej_Operacie As String = "{" _
                & POSTUP(i).OPERACIE_FREZA(j).OPERACIA & "*" _
                & RT_CHLADENIE _
                & rt_bodov _
                & rt_prepinacov _
                & rt_celich_cisel _
                & rt_plavajucich_cisel _
                & rt_retazcou _
                & rt_vystupnych_profilov _
                & "}"

                ' A následne pripojiť k reťazcu k postupu

                Retazec = Retazec & Retazec_Postupu_Jednej_Operacie
            Next
            'Po každom postupe doplniť "];" ukončenie postupu 
            Retazec = Retazec & "];" & Environment.NewLine
        Next

        Return Retazec
    End Function


    ''' <summary>
    ''' Writes each point as Popis:X:Y. Points are also separated by ":", so the section is a flat
    ''' list read in groups of three. For example, points (A,1,2) and (B,3,4) give
    ''' "/B/A:1:2:B:3:4\B\". This grouping works only while no Popis contains ":".
    ''' </summary>
    Public Function PRIPRAV_RETAZEC_BODOV_PRE_UKLADANIE_POSTUPU(ByVal INDEX_POSTUPU As Integer, ByVal INDEX_OPERACIE As Integer) As String
        Dim Retazec As String = "/B/"
        For i As Integer = 0 To POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).BODY.Length - 1
            Dim ukoncovac As String = ":"
            ' The last element gets no trailing separator. The same rule is used by every list
            ' helper below.
            If i = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).BODY.Length - 1 Then ukoncovac = ""
            Dim Popis_Bodu As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).BODY(i).Popis
            Dim X_suradnicia = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).BODY(i).X.ToString
            Dim Y_suradnicia = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).BODY(i).Y.ToString
            Retazec = Retazec & Popis_Bodu & ":" & X_suradnicia & ":" & Y_suradnicia & ukoncovac
        Next
        Retazec = Retazec & "\B\"

        ' An operation with no points returns "" and drops even the /B/ and \B\ tags. Opening and
        ' closing tags therefore always appear together or not at all.
        If POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).BODY.Length - 1 = -1 Then Retazec = ""

        Return Retazec
    End Function

    ''' <summary>
    ''' Switch values are turned into String by assignment and joined with ":" between "/J/" and
    ''' "\J\". For example, two values 1 and 0 give "/J/1:0\J\". An empty PREPINAC array gives "".
    ''' </summary>
    Public Function PRIPRAV_RETAZEC_PREPINACOU_PRE_UKLADANIE_POSTUPU(ByVal INDEX_POSTUPU As Integer, ByVal INDEX_OPERACIE As Integer) As String
        Dim Retazec As String = "/J/"
        For i As Integer = 0 To POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC.Length - 1
            Dim ukoncovac As String = ":"
            If i = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC.Length - 1 Then ukoncovac = ""
            Dim hodnota_prepinaca As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC(i)

            Retazec = Retazec & hodnota_prepinaca & ukoncovac
        Next
        Retazec = Retazec & "\J\"

        If POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).PREPINAC.Length - 1 = -1 Then Retazec = ""

        Return Retazec
    End Function

    ''' <summary>
    ''' Integer values are written between "/I/" and "\I\", separated by ":". An empty CELE_CISLO
    ''' array gives "".
    ''' </summary>
    Public Function PRIPRAV_RETAZEC_CELICH_CISEL_PRE_UKLADANIE_POSTUPU(ByVal INDEX_POSTUPU As Integer, ByVal INDEX_OPERACIE As Integer) As String
        Dim Retazec As String = "/I/"
        For i As Integer = 0 To POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).CELE_CISLO.Length - 1
            Dim ukoncovac As String = ":"
            If i = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).CELE_CISLO.Length - 1 Then ukoncovac = ""
            Dim cele_cislo As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).CELE_CISLO(i)

            Retazec = Retazec & cele_cislo & ukoncovac
        Next
        Retazec = Retazec & "\I\"

        If POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).CELE_CISLO.Length - 1 = -1 Then Retazec = ""

        Return Retazec
    End Function

    ''' <summary>
    ''' Decimal values are written between "/D/" and "\D\". Each value is converted to text by
    ''' assignment to String. An empty PLAVAJUCE_CISLO array gives "".
    ''' </summary>
    Public Function PRIPRAV_RETAZEC_PLAVAJUCICH_CISEL_PRE_UKLADANIE_POSTUPU(ByVal INDEX_POSTUPU As Integer, ByVal INDEX_OPERACIE As Integer) As String
        Dim Retazec As String = "/D/"
        For i As Integer = 0 To POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO.Length - 1
            Dim ukoncovac As String = ":"
            If i = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO.Length - 1 Then ukoncovac = ""
            Dim plavajuce_cislo As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO(i)

            Retazec = Retazec & plavajuce_cislo & ukoncovac
        Next
        Retazec = Retazec & "\D\"

        If POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).PLAVAJUCE_CISLO.Length - 1 = -1 Then Retazec = ""

            Return Retazec
    End Function

    ''' <summary>
    ''' Stored strings are written between "/S/" and "\S\", separated by ":". A string containing
    ''' ":" would split into extra fields when the text is split on ":".
    ''' </summary>
    Public Function PRIPRAV_RETAZEC_RETAZCOU_PRE_UKLADANIE_POSTUPU(ByVal INDEX_POSTUPU As Integer, ByVal INDEX_OPERACIE As Integer) As String
        Dim Retazec As String = "/S/"
        For i As Integer = 0 To POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).RETAZEC.Length - 1
            Dim ukoncovac As String = ":"
            If i = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).RETAZEC.Length - 1 Then ukoncovac = ""
            Dim retazec2 As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).RETAZEC(i)

            Retazec = Retazec & retazec2 & ukoncovac
        Next
        Retazec = Retazec & "\S\"

        If POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).RETAZEC.Length - 1 = -1 Then Retazec = ""

        Return Retazec
    End Function

    ''' <summary>
    ''' Only operations numbered 1 to 5 get a cooling section. Every other OPERACIA value returns
    ''' "", so its block has no /CH/ part.
    ''' </summary>
    Public Function PRIPRAV_RETAZEC_CHLADENIA_PRE_UKLADANIE_POSTUPU(ByVal INDEX_POSTUPU As Integer, ByVal INDEX_OPERACIE As Integer) As String

        Dim Retazec As String = "/CH/"
        If POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).OPERACIA = 1 Or
            POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).OPERACIA = 2 Or
            POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).OPERACIA = 3 Or
            POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).OPERACIA = 4 Or
            POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).OPERACIA = 5 Then

            Dim Ziadne As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).CHLADENIE.ZIADNE
            ' All four cooling fields are always written, in the fixed order
            ' ZIADNE:VODA:VNUTORNE:VZDUCH. They are read back by position, not by name.
            Retazec = Retazec & Ziadne & ":"

            Dim Voda As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).CHLADENIE.VODA
            Retazec = Retazec & Voda & ":"

            Dim Vnutorne As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).CHLADENIE.VNUTORNE
            Retazec = Retazec & Vnutorne & ":"

            Dim Vzduch As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).CHLADENIE.VZDUCH
            Retazec = Retazec & Vzduch
        Else

            Return ""

        End If

        Retazec = Retazec & "\CH\"
        Return Retazec

    End Function

    ''' <summary>
    ''' Profile entries are written between "/P/" and "\P\", separated by ":". This is the last
    ''' section of an operation block. An empty TVORIACE_PROFILY array gives "".
    ''' </summary>
    Public Function PRIPRAV_RETAZEC_VYSTUPNYCH_PROFILOV_PRE_UKLADANIE_POSTUPU(ByVal INDEX_POSTUPU As Integer, ByVal INDEX_OPERACIE As Integer) As String
        Dim Retazec As String = "/P/"
        For i As Integer = 0 To POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY.Length - 1
            Dim ukoncovac As String = ":"
            If i = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY.Length - 1 Then ukoncovac = ""
            Dim Tvoriaci_profil As String = POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY(i)

            Retazec = Retazec & Tvoriaci_profil & ukoncovac
        Next
        Retazec = Retazec & "\P\"

        If POSTUP(INDEX_POSTUPU).OPERACIE_FREZA(INDEX_OPERACIE).TVORIACE_PROFILY.Length - 1 = -1 Then Retazec = ""

        Return Retazec
    End Function

    ''' <summary>
    ''' Returns the first zero point whose NAZOV equals the given name. If nothing matches, or the
    ''' array is empty, it returns the newly created POCIATOK_FREZOVANIA from the first line.
    ''' Callers cannot tell "not found" from a real match except by checking the returned fields.
    ''' </summary>
    Public Function NULOVY_BOD_PODLA_NAZVU(ByVal NAZOV_NUL_BODU As String, ByVal NULOVE_BODY() As POCIATOK_FREZOVANIA) As POCIATOK_FREZOVANIA
        Dim A As New POCIATOK_FREZOVANIA
        'Funkcia vráti nulový bod ktorý zodpovedáhľadanému názvu
        For i As Integer = 0 To NULOVE_BODY.Length - 1
            If NAZOV_NUL_BODU = NULOVE_BODY(i).NAZOV Then
                A = NULOVE_BODY(i)
                ' Stopping at the first match means that if two zero points share a name, the one
                ' earlier in the array is always returned.
                Exit For
            End If
        Next
        Return A
    End Function


End Class
