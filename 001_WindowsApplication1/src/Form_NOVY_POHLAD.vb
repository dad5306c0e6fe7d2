''' <summary>
''' A dialog that adds a named view to Form1's POHLAD array. The new view copies the active view's
''' offsets, angle and scale, and starts at X and Y zero. It then becomes the active view, a history
''' entry is recorded and Form1 redraws. Every way of closing the dialog clears Form1's two dialog
''' flags.
''' </summary>
Public Class Form_NOVY_POHLAD

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ok.Click

        ' Names are compared exactly with =. A duplicate shows a message and returns, leaving the
        ' array unchanged and the dialog open.
        For I = 0 To Form1.POHLAD.Length - 1                    'ak existuje pohlad s rovnakym nazvom
            If Form1.POHLAD(I).Popis = TextBox_nazov.Text Then
                MsgBox(Form1.PREKLAD_NOVY_POHLAD_MSG_UZ_EXISTUJE)
                Exit Sub
            End If
        Next

        ' The upper bound equals the old Length, so the array grows by one and keeps its entries.
        ' For example, length 3 becomes 4, with the new slot at index 3.
        ReDim Preserve Form1.POHLAD(0 To Form1.POHLAD.Length)   'priprav o jedno miesto viac
        Form1.POHLAD(Form1.POHLAD.Length - 1).Popis = Me.TextBox_nazov.Text
        Form1.POHLAD(Form1.POHLAD.Length - 1).X = 0
        Form1.POHLAD(Form1.POHLAD.Length - 1).Y = 0
        Form1.POHLAD(Form1.POHLAD.Length - 1).X_Posun = Form1.POHLAD(Form1.INDEX_POHLADU).X_Posun
        Form1.POHLAD(Form1.POHLAD.Length - 1).Y_Posun = Form1.POHLAD(Form1.INDEX_POHLADU).Y_Posun
        Form1.POHLAD(Form1.POHLAD.Length - 1).Uhol = Form1.POHLAD(Form1.INDEX_POHLADU).Uhol
        Form1.POHLAD(Form1.POHLAD.Length - 1).Mierka = Form1.POHLAD(Form1.INDEX_POHLADU).Mierka
        Form1.INDEX_POHLADU = Form1.POHLAD.Length - 1            'nastav na novy plad
        ' The history entry and the redraw both run after the new view is selected.
        Form1.PROCEDURA_VYTVOR_HYSTORIU("New wievport")
        Form1.KRESLIC()

        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_zrusit.Click
        Me.Close()
    End Sub

    Private Sub Form_NOVY_POHLAD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing also fires for Cancel and for the window's close box.
        Form1.FORMULAR_POHLAD = False

        Form1.FORMULAR_POHLAD_FORMULAR_ZOBRAZENY = False
    End Sub

    Private Sub Form_NOVY_POHLAD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
    Public Sub PREKLAD_NOVY_POHLAD()
        Me.Text = Form1.PREKLAD_NOVY_POHLAD 'preklad text
        Me.Label_nazov.Text = Form1.PREKLAD_NOVY_POHLAD_LABEL_NAZOV
        ' Calling this replaces any name already typed with the default text.
        Me.TextBox_nazov.Text = Form1.PREKLAD_NOVY_POHLAD_TEXT_BOX_DEFAULT_STRING
        Me.Button_zrusit.Text = Form1.PREKLAD_NOVY_POHLAD_BUTTON_ZRUSIT
        Me.Button_ok.Text = Form1.PREKLAD_NOVY_POHLAD_BUTTON_POTVRDIT
    End Sub
End Class
