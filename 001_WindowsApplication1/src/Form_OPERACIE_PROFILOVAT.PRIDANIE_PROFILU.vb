' Clicking the add button sets two Form1 flags, refills Form_LIST_PROFILOV's combo box with each
' UNIVERZALNY_PROFIL name, places that window relative to this one, calls PREKLAD_LIST_PROFILOV
' and shows it; loading turns on KeyPreview.
Partial Public Class Form_OPERACIE_PROFILOVAT
    Inherits System.Windows.Forms.Form

    Private Sub Button_pridaj_profil_Click(sender As Object, e As EventArgs) Handles Button_pridaj_profil.Click

        Form1.FORMULAR_LIST_PROFILOV = True

        Form1.FORMULAR_LIST_PROFILOV_FORMULAR_ZOBRAZENY = True

        ' Clearing first stops repeated clicks from duplicating names.
        Form_LIST_PROFILOV.ComboBox1.Items.Clear()

        For a As Integer = 0 To Form1.UNIVERZALNY_PROFIL.Length - 1

            Form_LIST_PROFILOV.ComboBox1.Items.Add(Form1.UNIVERZALNY_PROFIL(a).NAZOV)

        Next a

        Dim novy_locationLP As New Point

        ' The window opens 200 pixels right and 150 down from this form.
        novy_locationLP.X = Me.Location.X + 200
        novy_locationLP.Y = Me.Location.Y + 150

        Form_LIST_PROFILOV.Location = novy_locationLP

        Form_LIST_PROFILOV.PREKLAD_LIST_PROFILOV()

        Form_LIST_PROFILOV.Show()

    End Sub
    Private Sub Form_OPERACIE_PROFILOVAT_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.KeyPreview = True


    End Sub
End Class
