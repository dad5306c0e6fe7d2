' Registers the program from an email and licence key typed into this form. The email is first
' checked against a simple pattern, then LicenseValidator checks the email and key together. On
' success the key and email are saved to two files under SILEXDATA/REG in the startup folder, and
' Form1 is marked activated with its register panel image changed. On failure an error is shown
' and ZABLOKUJ_PRISTUP is called.
Imports System.IO
Imports System.Text

Public Class Form_REGISTER


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrus.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, whether from cancel, successful registration or the window's close box.
    ''' </summary>
    Private Sub Form_REGISTER_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Form1.ZRUS_VSETKY_INSTRUKCIE()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_ok.Click

        Dim EMAL As String = TextBox_email.Text

        ' A badly formed email stops here, before the key is read or validated.
        If IsValidEmailFormat(EMAL) = True Then

        Else

            MessageBox.Show(Form1.PREKLAD_REGISTRACIA_MSG_NEPLATNY_FORMAT_EMAILU)

            Exit Sub


        End If

        Dim KEY As String = TextBox_key.Text

        Dim validator As New LicenseValidator()

        If validator.ValidateLicense(EMAL, KEY) Then
            ' Licencia je platná
            MessageBox.Show(Form1.PREKLAD_REGISTRACIA_MSG_LICENCIA_JE_PLATNA, Form1.PREKLAD_REGISTRACIA_STAV_REGISTRACIE, MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The files are written before Form1's flag is set. If a write throws, for example
            ' because the REG folder does not exist, activation and closing are skipped.
            ZAPIS_LICENCNY_SUBOR(KEY, EMAL)

            Form1.AKTIVOVANY_NEAKTIVOVANY = True
            Form1.Panel_register.BackgroundImage = Form1.IKONA_UNLOCKED_KEY

            Me.Close()
        Else
            ' Licencia nie je platná
            MessageBox.Show(Form1.PREKLAD_REGISTRACIA_MSG_NEPLATNY_LICENCNY_KLUC, Form1.PREKLAD_REGISTRACIA_STAV_REGISTRACIE, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ZABLOKUJ_PRISTUP()

        End If

    End Sub

    Public Sub ZAPIS_LICENCNY_SUBOR(ByVal KLUC As String, ByVal EMAIL As String)


        Dim VYSLED_TEXT_NA_ULOZENIE As String = ""

        VYSLED_TEXT_NA_ULOZENIE = VYSLED_TEXT_NA_ULOZENIE + KLUC




        Dim VYSLED_TEXT_NA_ULOZENIE2 As String = ""

        VYSLED_TEXT_NA_ULOZENIE2 = VYSLED_TEXT_NA_ULOZENIE2 + EMAIL





        ' vytvorenie suboru so zaregistrovanym klucom
        Dim suborS As String
        suborS = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "REG" & Path.DirectorySeparatorChar & "serial_key_code"

        ' WriteAllText replaces any earlier key file rather than appending to it.
        System.IO.File.WriteAllText(suborS, VYSLED_TEXT_NA_ULOZENIE)



        ' vytvorenie suboru so zaregistrovanym EMAILOM

        Dim suborS2 As String
        suborS2 = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "REG" & Path.DirectorySeparatorChar & "email_code"

        System.IO.File.WriteAllText(suborS2, VYSLED_TEXT_NA_ULOZENIE2)

    End Sub

    Public Sub ZABLOKUJ_PRISTUP()
        ' Zablokuj prístup do aplikácie

    End Sub

    Public Function IsValidEmailFormat(email As String) As Boolean

        ' Using regular expression for validation.
        Dim pattern As String = "^[^@\s]+@[^@\s]+\.[^@\s]+$"
        Return System.Text.RegularExpressions.Regex.IsMatch(email, pattern)

    End Function

    Private Sub Form_REGISTER_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


End Class
