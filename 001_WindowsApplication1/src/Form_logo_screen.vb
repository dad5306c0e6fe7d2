' Shows a timed splash panel, then hands control back to Form1. A one-second timer calls
' procedura, which counts its calls in pocitadlo and redraws the title and a license-analysis
' message. From the fourth call it adds the licensed or unlicensed verdict taken from Form1. Once
' the count passes 5, it stops the timer, re-enables Form1 and its panel, and closes this form, so
' seven ticks run in all.
Imports System.IO
Public Class Form_logo_screen
    Dim casovac As New Timer
    ''' <summary>
    ''' Starts at -1 because procedura increments before drawing, so the first tick runs as step 0.
    ''' </summary>
    Public pocitadlo As Integer = -1
    ''' <summary>
    ''' Read once when this form instance is created, so a later change to Form1's flag does not
    ''' reach a splash that is already open.
    ''' </summary>
    Dim LICENCIA_OK As Boolean = Form1.AKTIVOVANY_NEAKTIVOVANY

    Private Sub Form_logo_screen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim REG_FILE_CODE_MACHINE_ID As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "REG" & Path.DirectorySeparatorChar & "machine_id_code"
        Dim REG_FILE_CODE_EMAIL As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "REG" & Path.DirectorySeparatorChar & "email_code"
        Dim REG_FILE_CODE_KEY As String = Application.StartupPath & Path.DirectorySeparatorChar & "SILEXDATA" & Path.DirectorySeparatorChar & "REG" & Path.DirectorySeparatorChar & "serial_key_code"
        ' Reset on each load so the sequence always begins again at step 0.
        pocitadlo = -1
        ' procedura takes no parameters; AddressOf fits it to the Tick event through Visual
        ' Basic's relaxed delegate conversion.
        AddHandler casovac.Tick, AddressOf procedura
        casovac.Interval = 1000
        casovac.Start()
    End Sub

    Sub procedura()

        ' Steps 0 to 2 show only the analysis message, steps 3 and 4 add the verdict at x=150,
        ' step 5 shows neither, and step 6 closes the form.
        pocitadlo += 1

        ' Each frame is composed in an off-screen bitmap and copied to the panel in one call, so a
        ' half-drawn frame never shows; the fixed 400x200 coordinates assume a panel of about that
        ' size.
        Dim bmp As New Bitmap(Panel1.Width, Panel1.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.FillRectangle(Brushes.LightSkyBlue, 0, 0, 400, 200)
        g.FillRectangle(Brushes.White, -1, 180, 402, 21)

        Dim SilexText1 As New SolidBrush(Color.FromArgb(100, 255, 0, 0))
        Dim SilexText2 As New SolidBrush(Color.FromArgb(50, 255, 0, 0))
        ' Drawn twice with a 5-pixel offset, dark blue behind white, which gives the title a
        ' shadow.
        g.DrawString("Silex 2D CadCam", New Font("Times New Roman", 30, FontStyle.Bold), Brushes.DarkBlue, 5, 30)
        g.DrawString("Silex 2D CadCam", New Font("Times New Roman", 30, FontStyle.Bold), Brushes.White, 10, 40)

        If pocitadlo = 0 Then g.DrawString(Form1.PREKLAD_REGISTRACIA_ANALYZA_LICENCIE, New Font("Times New Roman", 14, FontStyle.Bold), Brushes.Red, 10, 100)
        If pocitadlo = 1 Then g.DrawString(Form1.PREKLAD_REGISTRACIA_ANALYZA_LICENCIE, New Font("Times New Roman", 14, FontStyle.Bold), Brushes.Red, 10, 100)
        If pocitadlo = 2 Then g.DrawString(Form1.PREKLAD_REGISTRACIA_ANALYZA_LICENCIE, New Font("Times New Roman", 14, FontStyle.Bold), Brushes.Red, 10, 100)
        If pocitadlo = 3 Or pocitadlo = 3 Or pocitadlo = 4 Then
            g.DrawString(Form1.PREKLAD_REGISTRACIA_ANALYZA_LICENCIE, New Font("Times New Roman", 14, FontStyle.Bold), Brushes.Red, 10, 100)
            If LICENCIA_OK = True Then
                g.DrawString(Form1.PREKLAD_REGISTRACIA_LICENCOVANE, New Font("Times New Roman", 14, FontStyle.Bold), Brushes.GreenYellow, 150, 100)
            Else
                g.DrawString(Form1.PREKLAD_REGISTRACIA_NELICENCOVANE, New Font("Times New Roman", 14, FontStyle.Bold), Brushes.Red, 150, 100)
            End If
        End If

        g.DrawString("(c) 2022 - Valmebex Galralix - Slovak Republic", New Font("Times New Roman", 8, FontStyle.Bold), Brushes.Black, 20, 181)
        g.DrawLine(Pens.White, -1, 178, 402, 178)
        g.DrawLine(Pens.White, -1, 2, 402, 2)
        g.DrawLine(Pens.Black, -1, 198, 402, 198)
        ' Painted straight onto the panel surface rather than kept as its image, so every tick
        ' must redraw the whole frame.
        Panel1.CreateGraphics.DrawImage(bmp, 0, 0)

        bmp.Dispose()
        g.Dispose()

        ' Checked after drawing, so the tick that reaches 6 still paints once before the form
        ' closes.
        If pocitadlo > 5 Then
            casovac.Stop()
            Form1.Enabled = True
            Form1.Panel1.Enabled = True
            Me.Close()
        End If

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub


End Class
