''' <summary>
''' Dialog for building a radius dimension: its buttons put Form1 into circle-picking or
''' placement-picking mode, AKTUALIZUJ_KOTU recomputes a preview into Form1's result field, and
''' Button4 appends the finished dimension to Form1.KOTA. All working state lives in shared Form1
''' fields, and closing the dialog resets every one of them.
''' </summary>
Public Class Form_KOTA_POLOMEROVA


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, including after Button4 and Button5, so the next opening starts with no
    ''' selection mode, circle, point or preview left over.
    ''' </summary>
    Private Sub Form_KOTA_POLOMEROVA_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER = False
        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_FORMULAR_ZOBRAZENY = False

        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINOVANA = False

        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_BOD = Nothing
        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINOVANY = False

        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_VYSLEDOK = Nothing


    End Sub

    ''' <summary>
    ''' Switches Form1 to circle selection and clears the circle's defined flag, so the old circle
    ''' stops counting until it is picked again; only one input mode is active at a time.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINUJ = True
        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINUJ = False

        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINOVANA = False

    End Sub

    ''' <summary>
    ''' Mirrors Button2 for the placement point.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINUJ = False
        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINUJ = True

        Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINOVANY = False

    End Sub

    Private Sub Form_KOTA_POLOMEROVA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Leaves the previous preview untouched unless a circle is defined and either a point is
    ''' defined or the mouse-position box is ticked.
    ''' </summary>
    Public Sub AKTUALIZUJ_KOTU()
        If Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINOVANA And (Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINOVANY Or CheckBox_pozicia_mysi.Checked = True) Then
            Dim POLOMEROVA_KOTA As Form1.POLOMEROVA_KOTA_STR

            POLOMEROVA_KOTA.K = Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA

            POLOMEROVA_KOTA.UMIESTNENIE_P = Nothing
            ' Exactly one of these two Ifs applies: a ticked box uses the current pointer position
            ' from Form1 at call time, instead of the stored point.
            If Not CheckBox_pozicia_mysi.Checked Then
                POLOMEROVA_KOTA.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_BOD
            End If

            If CheckBox_pozicia_mysi.Checked Then
                POLOMEROVA_KOTA.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU

            End If

            Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_VYSLEDOK = Form1.KOTA_POLOMERU_GRAFIKA(POLOMEROVA_KOTA.K, POLOMEROVA_KOTA.UMIESTNENIE_P)

        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        ' Same condition as AKTUALIZUJ_KOTU, so only a dimension the preview could draw gets
        ' added.
        If Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA_DEFINOVANA And (Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_DEFINOVANY Or CheckBox_pozicia_mysi.Checked = True) Then
            Dim POLOMEROVA_KOTA As Form1.POLOMEROVA_KOTA_STR


            POLOMEROVA_KOTA.K = Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_KRUZNICA

            POLOMEROVA_KOTA.UMIESTNENIE_P = Nothing
            If Not CheckBox_pozicia_mysi.Checked Then
                POLOMEROVA_KOTA.UMIESTNENIE_P = Form1.FORMULAR_KOTOVACI_PRVOK_POLOMER_UMIESTNENIE_KOTY_BOD
            End If

            If CheckBox_pozicia_mysi.Checked Then
                POLOMEROVA_KOTA.UMIESTNENIE_P = Form1.SKUTOCNY_YX_Z_PANELU

            End If
            ' Grows the array by one and keeps the old entries, e.g. Length 3 becomes indices 0 to
            ' 3 with the new entry at 3; KOTA must not be Nothing, since its Length is read.
            ReDim Preserve Form1.KOTA(Form1.KOTA.Length - 1 + 1)
            Form1.KOTA(Form1.KOTA.Length - 1).POLOMEROVA_KOTA_JE = True

            Form1.KOTA(Form1.KOTA.Length - 1).POLOMEROVA_KOTA.K = POLOMEROVA_KOTA.K


            Form1.KOTA(Form1.KOTA.Length - 1).POLOMEROVA_KOTA.UMIESTNENIE_P = POLOMEROVA_KOTA.UMIESTNENIE_P
            ' Graphics are rebuilt from the point used at click time rather than copied from the
            ' preview.
            Form1.KOTA(Form1.KOTA.Length - 1).POLOMEROVA_KOTA.GRAFIKA = Form1.KOTA_POLOMERU_GRAFIKA(POLOMEROVA_KOTA.K, POLOMEROVA_KOTA.UMIESTNENIE_P)
        Else
            MsgBox("Kótovací prvok nieje plne definovany!")
            ' Keeps the dialog open so the missing input can still be supplied.
            Exit Sub

        End If
        Me.Close()
    End Sub


End Class
