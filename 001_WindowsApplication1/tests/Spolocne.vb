Imports System.Reflection

''' <summary>
''' What every test of this project shares: the program started as its user starts it, with no tool
''' running and a new project; the program's message boxes and modal dialogs answered; a control's own
''' event raised; the view and the clicks into the drawing; the model's elements built for a test.
''' </summary>
Friend Module Spolocne

    ''' <summary>
    ''' The default Form1, shown once so that Form1_Load runs with the shipped SILEXDATA, after the
    ''' logo screen has enabled it again; then every tool cancelled (ZRUS_VSETKY_INSTRUKCIE) and a new
    ''' project (NOVY_PROJEKT), so each test starts from the same empty model whatever ran before.
    ''' The tests run with the xunit runner beside them, so Application.StartupPath is the folder that
    ''' holds SILEXDATA.
    ''' </summary>
    Function SPUSTENY_FORM1() As Form1
        Dim F = WindowsApplication1.My.MyProject.Forms.Form1
        If Not F.Visible Then F.Show()
        Dim KONIEC = Date.Now.AddSeconds(20)
        While Not F.Enabled AndAlso Date.Now < KONIEC
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        F.ZRUS_VSETKY_INSTRUKCIE()
        F.NOVY_PROJEKT()
        Return F
    End Function

    ''' <summary>
    ''' Runs the action, answers every message box it opens and returns their texts (Mono's message
    ''' box keeps its text in the field msgbox_text and labels its buttons by their answers). A
    ''' question is answered by its button ODPOVED (Yes, for example); without ODPOVED the box is
    ''' closed.
    ''' </summary>
    Function SPRAVY(ByVal AKCIA As Action, Optional ByVal ODPOVED As DialogResult = DialogResult.None) As String()
        Dim TEXTY As New List(Of String)
        Dim CASOVAC As New Timer With {.Interval = 100}
        AddHandler CASOVAC.Tick, Sub()
                                     For Each O In Application.OpenForms.Cast(Of Form)().Where(Function(X) X.GetType().Name = "MessageBoxForm").ToList()
                                         TEXTY.Add(CStr(O.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(O)))
                                         Dim TLACIDLO = O.Controls.OfType(Of Button)().FirstOrDefault(Function(B) ODPOVED <> DialogResult.None AndAlso B.Text.Replace("&", "") = ODPOVED.ToString())
                                         If TLACIDLO IsNot Nothing Then TLACIDLO.PerformClick() Else O.Close()
                                     Next
                                 End Sub
        CASOVAC.Start()
        Try
            AKCIA()
        Finally
            CASOVAC.Dispose()
        End Try
        Return TEXTY.ToArray()
    End Function

    ''' <summary>
    ''' OTVOR opens a modal dialog (ShowDialog, an InputBox, a file dialog); once it is shown,
    ''' V_DIALOGU acts in it inside its own message loop, as the user does, and must close it. An
    ''' error in V_DIALOGU closes the dialog and is raised here, so a failing test does not hang.
    ''' </summary>
    Sub V_MODALNOM(ByVal OTVOR As Action, ByVal V_DIALOGU As Action(Of Form))
        Dim CHYBA As Exception = Nothing
        Dim CASOVAC As New Timer With {.Interval = 50}
        AddHandler CASOVAC.Tick, Sub()
                                     Dim D = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(X) X.Modal AndAlso X.Visible AndAlso X.GetType().Name <> "MessageBoxForm")
                                     If D Is Nothing Then Exit Sub
                                     CASOVAC.Stop()
                                     Try
                                         V_DIALOGU(D)
                                     Catch ex As Exception
                                         CHYBA = ex
                                         D.Close()
                                     End Try
                                 End Sub
        CASOVAC.Start()
        Try
            OTVOR()
        Finally
            CASOVAC.Dispose()
        End Try
        If CHYBA IsNot Nothing Then Throw New Exception("chyba v dialogu", CHYBA)
    End Sub

    ''' <summary>
    ''' Raises a control's event through its own On... method, as the control does when the user acts.
    ''' </summary>
    Sub UDALOST(ByVal C As Control, ByVal NAZOV As String, Optional ByVal E As EventArgs = Nothing)
        GetType(Control).GetMethod(NAZOV, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, New Object() {If(E, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' The view of a new project turned to a scale MIERKA without rotation, with the drawing's origin
    ''' on the panel at (X0, Y0): the drawing point (x, y) lies at (X0 + MIERKA x, Y0 - MIERKA y).
    ''' Grid locking and the magnet are off, so a click lands where it is made.
    ''' </summary>
    Sub POHLAD(ByVal X0 As Integer, ByVal Y0 As Integer, ByVal MIERKA As Double)
        Dim F = WindowsApplication1.My.MyProject.Forms.Form1
        ' S, the panel point of the drawing's origin in an unmoved view, set by Form1_Load
        Dim S As Form1.B = GetType(Form1).GetField("S", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
        With F.POHLAD(F.INDEX_POHLADU)
            .Uhol = 0
            .X_Posun = X0 - S.X
            .Y_Posun = S.Y - Y0
            .Mierka = MIERKA
        End With
        F.GRID_LOCKING = False
        F.MAGNET = False
    End Sub

    ''' <summary>
    ''' The panel pixel where the current view draws the drawing point (x, y).
    ''' </summary>
    Function NA_PANELI(ByVal X As Double, ByVal Y As Double) As Point
        Return Point.Round(WindowsApplication1.My.MyProject.Forms.Form1.BOD_NA_PANELI(X, Y))
    End Function

    ''' <summary>
    ''' Left click on the drawing point (x, y): the mouse moves over it and clicks, as the user does.
    ''' </summary>
    Sub KLIK(ByVal X As Double, ByVal Y As Double)
        KLIK_NA_PANEL(NA_PANELI(X, Y))
    End Sub

    ''' <summary>
    ''' Left click on a pixel of the drawing panel (the tree at its left edge, for example).
    ''' </summary>
    Sub KLIK_NA_PANEL(ByVal P As Point)
        Dim F = WindowsApplication1.My.MyProject.Forms.Form1
        UDALOST(F.Panel1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, P.X, P.Y, 0))
        UDALOST(F.Panel1, "OnClick", New MouseEventArgs(MouseButtons.Left, 1, P.X, P.Y, 0))
    End Sub

    ''' <summary>
    ''' Right button pressed and released over the drawing point (0, 0): it ends the tool in
    ''' progress; the context menu it opens is closed.
    ''' </summary>
    Sub PRAVY_KLIK()
        Dim F = WindowsApplication1.My.MyProject.Forms.Form1
        Dim E As New MouseEventArgs(MouseButtons.Right, 1, NA_PANELI(0, 0).X, NA_PANELI(0, 0).Y, 0)
        UDALOST(F.Panel1, "OnMouseDown", E)
        UDALOST(F.Panel1, "OnMouseUp", E)
        F.ContextMenuStrip1.Close()
    End Sub

    ''' <summary>
    ''' Left click on a tree node drawn by the last KRESLIC: on its +/- sign or on its text.
    ''' </summary>
    Sub KLIK_STROM(ByVal U As Form1.UZOL_STROMU, ByVal NA_ZNAK As Boolean)
        KLIK_NA_PANEL(If(NA_ZNAK, New Point(U.ZNAK.X + 4, U.ZNAK.Y + 4), New Point(U.OBDLZNIK.Right - 4, U.OBDLZNIK.Y + 4)))
    End Sub

    ''' <summary>
    ''' Click on the drawing point (x, y), then in the pick dialog (Form_detekovane_klikom) the first
    ''' row described POPIS (by default the plane point under the mouse) and its OK, with no message.
    ''' </summary>
    Sub KLIK_BOD(ByVal X As Double, ByVal Y As Double, Optional ByVal POPIS As String = "PLANE_POINT")
        Dim F = WindowsApplication1.My.MyProject.Forms.Form1
        KLIK(X, Y)
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_detekovane_klikom
        Assert.True(D.Visible, "pick dialog is open")
        Dim I = Array.FindIndex(F.DEFINICIA_BODU_KLIKOM_POLE_BODOV_V_LIST_BOXE, Function(B) B.Popis = POPIS)
        Assert.True(I >= 0, POPIS & " is offered")
        D.ListBox1.SelectedIndex = I
        Assert.Empty(SPRAVY(Sub() UDALOST(D.Button_ok, "OnClick")))
        Assert.False(D.Visible)
    End Sub

    ''' <summary>
    ''' A zero point through its panel, as the user makes it: the origin (x, y) and the point
    ''' (SX, SY) on its X axis picked in the drawing, the name, and the dialog's OK. Returns the texts
    ''' of the messages OK shows.
    ''' </summary>
    Function NULOVY_BOD(ByVal NAZOV As String, ByVal X As Double, ByVal Y As Double, ByVal SX As Double, ByVal SY As Double) As String()
        Dim F = WindowsApplication1.My.MyProject.Forms.Form1
        Dim D = WindowsApplication1.My.MyProject.Forms.Form_NULOVY_BOD
        UDALOST(F.Panel_NUL_BOD, "OnClick")
        KLIK_BOD(X, Y)
        KLIK_BOD(SX, SY)
        D.TextBox1.Text = NAZOV
        Return SPRAVY(Sub() UDALOST(D.Button_ok, "OnClick"))
    End Function

    ''' <summary>
    ''' The machining sequence POSTUP1 on the zero point NB1 at (x, y) with its X axis along +X,
    ''' set up as the user sets it up: the zero point from its panel, then the sequence panel, Yes
    ''' to the program's question to make a sequence, and OK in the new sequence dialog, which opens
    ''' the sequence window.
    ''' </summary>
    Function NOVY_POSTUP(ByVal X As Double, ByVal Y As Double) As Form_POSTUP
        Dim F = WindowsApplication1.My.MyProject.Forms.Form1
        Assert.Empty(NULOVY_BOD("NB1", X, Y, X + 10, Y))
        Assert.Single(SPRAVY(Sub() UDALOST(F.Panel_POSTUP, "OnClick"), DialogResult.Yes))
        Dim N = WindowsApplication1.My.MyProject.Forms.Form_NOVY_POSTUP
        N.TextBox_nazov_postupu.Text = "POSTUP1"
        Assert.Empty(SPRAVY(Sub() UDALOST(N.Button_ok, "OnClick")))
        Dim P = WindowsApplication1.My.MyProject.Forms.Form_POSTUP
        Assert.True(P.Visible)
        Return P
    End Function

    ''' <summary>
    ''' A tool added to the open sequence as the user adds it: a double click on its panel opens
    ''' its dialog (D) where the diameter (and the corner radius, where the dialog has one) is set
    ''' and OK pressed; a click on the panel then picks it for the next operation.
    ''' </summary>
    Sub NASTROJ(ByVal PANEL As Control, ByVal D As Form, ByVal PRIEMER As Decimal, Optional ByVal RADIUS As Decimal = 0)
        UDALOST(PANEL, "OnDoubleClick")
        Assert.True(D.Visible)
        CType(D.Controls.Find("NumericUpDown_PRIEMER", True)(0), NumericUpDown).Value = PRIEMER
        Dim R = D.Controls.Find("NumericUpDown_radius", True)
        If R.Length > 0 Then CType(R(0), NumericUpDown).Value = RADIUS
        Assert.Empty(SPRAVY(Sub() UDALOST(CType(D.Controls.Find("Button_ok", True)(0), Button), "OnClick")))
        UDALOST(PANEL, "OnClick")
    End Sub

    ''' <summary>
    ''' An operation dialog's "add profile" button opens the profile list; the profile at INDEX is
    ''' picked and confirmed.
    ''' </summary>
    Sub VYBER_PROFIL(ByVal TLACIDLO_PRIDAJ As Button, ByVal INDEX As Integer)
        TLACIDLO_PRIDAJ.PerformClick()
        Dim L = WindowsApplication1.My.MyProject.Forms.Form_LIST_PROFILOV
        L.ComboBox1.SelectedIndex = INDEX
        L.Button_OK.PerformClick()
        If L.Visible Then L.Close()
    End Sub

    Function BOD(ByVal X As Double, ByVal Y As Double) As Form1.B
        Return New Form1.B With {.X = X, .Y = Y}
    End Function

    Function USECKA(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, Optional ByVal NAZOV As String = "L") As Form1.USECKA
        Return New Form1.USECKA With {.X1 = X1, .Y1 = Y1, .X2 = X2, .Y2 = Y2, .Nazov = NAZOV, .FARBA = Color.Black, .Hrubka_Ciary = 1}
    End Function

    ''' <summary>
    ''' An arc from the angle 360 - START counter-clockwise by ROZSTUP degrees (360: a circle).
    ''' </summary>
    Function OBLUK(ByVal X As Double, ByVal Y As Double, ByVal R As Double, ByVal START As Double, ByVal ROZSTUP As Double, Optional ByVal NAZOV As String = "K") As Form1.KRUH
        Return New Form1.KRUH With {.X = X, .Y = Y, .Polomer = R, .START_UHOL = START, .rozstupovy_uhol = ROZSTUP, .nazov = NAZOV, .farba_ciary = Color.Black, .hrubka_ciary = 1}
    End Function

    Sub ROVNAKY_BOD(ByVal X As Double, ByVal Y As Double, ByVal P As Form1.B, Optional ByVal DESATINNE_MIESTA As Integer = 3)
        Assert.Equal(X, P.X, DESATINNE_MIESTA)
        Assert.Equal(Y, P.Y, DESATINNE_MIESTA)
    End Sub

    ''' <summary>
    ''' A profile named NAZOV of segments through the points (x, y, x, y, ...), closed back to the
    ''' first point when UZATVORENY (then made a program profile by LEGITIMIZUJ_PROFIL).
    ''' </summary>
    Function PROFIL_Z_BODOV(ByVal NAZOV As String, ByVal UZATVORENY As Boolean, ByVal ParamArray XY() As Double) As Form1.UNIVERZALNY_PROFIL_STR
        Dim F = WindowsApplication1.My.MyProject.Forms.Form1
        Dim O As New List(Of Form1.OBJEKTY_PROFILU)
        Dim N As Integer = XY.Length \ 2
        Dim POCET As Integer = If(UZATVORENY, N, N - 1)
        For I = 0 To POCET - 1
            Dim A = BOD(XY(2 * I), XY(2 * I + 1))
            Dim B = BOD(XY(2 * ((I + 1) Mod N)), XY(2 * ((I + 1) Mod N) + 1))
            O.Add(New Form1.OBJEKTY_PROFILU With {.JE_L = True, .L = F.PRIAMKA_Z_DVOCH_BODOV(A, B), .START_P = A, .END_P = B,
                  .START_P_USED = UZATVORENY Or I > 0, .END_P_USED = UZATVORENY Or I < POCET - 1})
        Next
        Dim PR = F.UNIVERZALNY_PROFIL_Z_POLA_OBJEKTOV(O.ToArray())
        If UZATVORENY Then PR = F.LEGITIMIZUJ_PROFIL(PR)
        PR.NAZOV = NAZOV
        Return PR
    End Function

End Module
