Imports System.Reflection
Imports System.Threading

''' <summary>
''' Prostredie testov. Vsetky testy bezia na jednom vlakne so slučkou WinForms, lebo predvolene
''' instancie formularov (My.Forms) patria vlaknu. Casovac na tom vlakne zatvara modalne okna
''' (MsgBox, dialogy suborov), ktore program pocas prace otvara, a zapisuje si ich text.
''' Pravidla zvyraznovania program cita z Application.StartupPath; pod xunit.console je to
''' priecinok spustaca, preto sa tam pred testami skopiruju dodane pravidla
''' (SILEXDATA\FRMSETTING_HIGHLIGHTING) a na konci sa zmazu.
''' </summary>
Public NotInheritable Class Editor
    Private Shared vlakno As Thread
    Private Shared ciel As Control
    Private Shared casovac As System.Windows.Forms.Timer
    Private Shared ReadOnly chyby As New List(Of Exception)
    Private Shared skopirovanePravidla As String
    Private Shared vytvorenyPriecinok As String
    Private Shared ReadOnly docasnyPriecinok As String = Path.Combine(Path.GetTempPath(), "editor_testy_" & Guid.NewGuid().ToString("N"))

    ''' <summary>Texty MsgBox okien, ktore casovac zatvoril.</summary>
    Public Shared ReadOnly Spravy As New List(Of String)
    ''' <summary>Mena typov okien, ktore casovac videl otvorene.</summary>
    Public Shared ReadOnly VideneOkna As New List(Of String)
    ''' <summary>Cesta, ktoru dostane najblizsi dialog Otvorit/Ulozit (Nothing = Zrusit).</summary>
    Public Shared SuborPreDialog As String
    ''' <summary>Co urobit s inym modalnym oknom (napr. Moznosti_stroja); True = obsluzene.</summary>
    Public Shared InyDialog As Func(Of Form, Boolean)

    ''' <summary>Spusti akciu na vlakne formularov a vrati jej vynimku, alebo vynimku z udalosti.</summary>
    Public Shared Sub Spusti(akcia As Action)
        If vlakno Is Nothing Then Start()
        Dim chyba As Exception = Nothing
        ciel.Invoke(Sub()
                        Try
                            akcia()
                        Catch ex As Exception
                            chyba = ex
                        End Try
                        InyDialog = Nothing
                        SuborPreDialog = Nothing
                    End Sub)
        If chyba Is Nothing AndAlso chyby.Count > 0 Then chyba = chyby(0)
        chyby.Clear()
        If chyba IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(chyba).Throw()
    End Sub

    Private Shared Sub Start()
        Dim zdroj As String = Path.Combine(Path.GetDirectoryName(GetType(Editor).Assembly.Location), "SILEXDATA", "FRMSETTING_HIGHLIGHTING")
        Dim cielovy As String = Path.Combine(Application.StartupPath, "SILEXDATA", "FRMSETTING_HIGHLIGHTING")
        If Path.GetFullPath(zdroj) <> Path.GetFullPath(cielovy) Then
            If Not Directory.Exists(Path.GetDirectoryName(cielovy)) Then vytvorenyPriecinok = Path.GetDirectoryName(cielovy)
            If Directory.Exists(cielovy) Then Directory.Delete(cielovy, True)
            Directory.CreateDirectory(cielovy)
            For Each s In Directory.GetFiles(zdroj)
                File.Copy(s, Path.Combine(cielovy, Path.GetFileName(s)))
            Next
            skopirovanePravidla = cielovy
        End If

        Dim pripravene As New ManualResetEvent(False)
        Dim chybaStartu As Exception = Nothing
        vlakno = New Thread(Sub()
                                Try
                                    ciel = New Control()
                                    ciel.CreateControl()
                                    AddHandler Application.ThreadException, Sub(s, e) chyby.Add(e.Exception)
                                    casovac = New System.Windows.Forms.Timer With {.Interval = 100}
                                    AddHandler casovac.Tick, AddressOf ObsluzOkna
                                    casovac.Start()
                                Catch ex As Exception
                                    chybaStartu = ex
                                End Try
                                pripravene.Set()
                                If chybaStartu Is Nothing Then Application.Run()
                            End Sub)
        vlakno.IsBackground = True
        vlakno.SetApartmentState(ApartmentState.STA)
        vlakno.Start()
        pripravene.WaitOne()
        If chybaStartu IsNot Nothing Then
            vlakno = Nothing
            Throw New InvalidOperationException("Okna sa nedaju otvorit (X server?)", chybaStartu)
        End If
    End Sub

    Public Shared Sub Koniec()
        If vlakno Is Nothing Then Exit Sub
        ciel.Invoke(Sub() Application.ExitThread())
        If skopirovanePravidla IsNot Nothing AndAlso Directory.Exists(skopirovanePravidla) Then Directory.Delete(skopirovanePravidla, True)
        If vytvorenyPriecinok IsNot Nothing AndAlso Directory.Exists(vytvorenyPriecinok) AndAlso Not Directory.EnumerateFileSystemEntries(vytvorenyPriecinok).Any() Then Directory.Delete(vytvorenyPriecinok)
        If Directory.Exists(docasnyPriecinok) Then Directory.Delete(docasnyPriecinok, True)
    End Sub

    ''' <summary>Cesta k suboru v docasnom priecinku testov (na konci sa zmaze).</summary>
    Public Shared Function Docasny(meno As String) As String
        Directory.CreateDirectory(docasnyPriecinok)
        Return Path.Combine(docasnyPriecinok, meno)
    End Function

    Private Shared Sub ObsluzOkna(sender As Object, e As EventArgs)
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not VideneOkna.Contains(okno.GetType().Name) Then VideneOkna.Add(okno.GetType().Name)
            If okno.GetType().Name = "MessageBoxForm" Then
                Spravy.Add(CStr(okno.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(okno)))
                okno.Close()
            ElseIf okno.GetType().Name = "DialogForm" AndAlso okno.Controls.OfType(Of ComboBox).Any() Then
                Dim tlacidla = okno.Controls.OfType(Of Button)()
                If SuborPreDialog Is Nothing Then
                    tlacidla.First(Function(b) b.Text = "Cancel").PerformClick()
                Else
                    okno.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = SuborPreDialog
                    SuborPreDialog = Nothing
                    tlacidla.First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
                End If
            ElseIf InyDialog IsNot Nothing AndAlso okno.Modal Then
                If InyDialog(okno) Then InyDialog = Nothing
            End If
        Next
    End Sub

    ''' <summary>Hlavne okno editora, zobrazene (po Zatvorit sa vytvori nove).</summary>
    Public Shared Function Okno() As editor_cnc.Form1
        Dim f As editor_cnc.Form1 = editor_cnc.My.MyProject.Forms.Form1
        If Not f.Visible Then
            f.Show()
            Pockaj()
        End If
        Return f
    End Function

    ''' <summary>Zatvori hlavne okno a zobrazi nove, tak ako pri spusteni programu.</summary>
    Public Shared Function NoveOkno() As editor_cnc.Form1
        Dim stare As editor_cnc.Form1 = editor_cnc.My.MyProject.Forms.Form1
        If stare.Visible Then stare.Close()
        Return Okno()
    End Function

    ''' <summary>Spracuje cakajuce spravy okien (Shown, prekreslenie, casovac).</summary>
    Public Shared Sub Pockaj(Optional kolko As Integer = 10)
        For i = 1 To kolko
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>Zapise NC program do docasneho suboru a otvori ho tlacidlom Otvorit (Panel_open_file).</summary>
    Public Shared Function Otvor(f As editor_cnc.Form1, ParamArray riadky() As String) As String
        Dim cesta As String = Docasny(Guid.NewGuid().ToString("N") & ".nc")
        File.WriteAllLines(cesta, riadky)
        SuborPreDialog = cesta
        Udalost(f.Panel_open_file, "OnClick", EventArgs.Empty)
        Return cesta
    End Function

    ''' <summary>Vyvola udalost ovladaca cez jeho chranenu metodu On..., tak ako ju vyvola WinForms.</summary>
    Public Shared Sub Udalost(ovladac As Control, metoda As String, args As EventArgs)
        GetType(Control).GetMethod(metoda, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(ovladac, {args})
    End Sub

    ''' <summary>Stlacenie klavesy na paneli kodu: PreviewKeyDown panelu, KeyDown formulara, KeyPress panelu.</summary>
    Public Shared Sub Klaves(f As editor_cnc.Form1, kluc As Keys, Optional znak As Char = Nothing)
        Udalost(f.Panel_CODE, "OnPreviewKeyDown", New PreviewKeyDownEventArgs(kluc))
        GetType(Form).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(kluc)})
        If znak <> Nothing Then Udalost(f.Panel_CODE, "OnKeyPress", New KeyPressEventArgs(znak))
        GetType(Form).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(kluc)})
    End Sub

    ''' <summary>Napise text znak po znaku (medzera cez Space).</summary>
    Public Shared Sub Pis(f As editor_cnc.Form1, text As String)
        For Each c As Char In text
            If c = " "c Then
                Klaves(f, Keys.Space, " "c)
            Else
                Klaves(f, If(Char.IsLetterOrDigit(c), CType(Asc(Char.ToUpper(c)), Keys), Keys.None), c)
            End If
        Next
    End Sub

    Public Shared Function Pole(f As Object, meno As String) As Object
        Return f.GetType().GetField(meno, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f)
    End Function

    Public Shared Sub NastavPole(f As Object, meno As String, hodnota As Object)
        f.GetType().GetField(meno, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(f, hodnota)
    End Sub

    ''' <summary>Text celeho programu v editore, riadky oddelene znakom |.</summary>
    Public Shared Function Text(f As editor_cnc.Form1) As String
        Return String.Join("|", Enumerable.Range(0, f.RETAZEC.Count).Select(Function(i) f.RIADOK_NA_RETAZEC(i)))
    End Function

    ''' <summary>Koncovy bod poslednej usecky drahy, ktora patri riadku programu.</summary>
    Public Shared Function KoniecRiadku(f As editor_cnc.Form1, riadok As Integer) As Double()
        Dim draha As editor_cnc.Line3D() = Pole(f, "TOOLPATH")
        Dim u = draha.Last(Function(l) l.LINE = riadok)
        Return {u.X2, u.Y2, u.Z2}
    End Function

    ''' <summary>Nulovy bod G54 z Moznosti stroja.</summary>
    Public Shared Function G54() As Double()
        Dim m = editor_cnc.My.MyProject.Forms.Moznosti_stroja
        Return {m.NumericUpDown_g54_x.Value, m.NumericUpDown_g54_y.Value, m.NumericUpDown_g54_z.Value}
    End Function
End Class

Public Class EditorFixture
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        Editor.Koniec()
    End Sub
End Class

<CollectionDefinition("Editor")>
Public Class EditorKolekcia
    Implements ICollectionFixture(Of EditorFixture)
End Class
