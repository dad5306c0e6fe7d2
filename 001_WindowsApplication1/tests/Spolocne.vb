Imports System.Reflection

''' <summary>
''' What every test of this project shares: the program started as its user starts it, the
''' program's message boxes closed and read, and a control's own event raised.
''' </summary>
Friend Module Spolocne

    ''' <summary>
    ''' The default Form1, shown once so that Form1_Load runs with the shipped SILEXDATA, after the
    ''' logo screen has enabled it again. The tests run with the xunit runner beside them, so
    ''' Application.StartupPath is the folder that holds SILEXDATA.
    ''' </summary>
    Function SPUSTENY_FORM1() As Form1
        Dim F = WindowsApplication1.My.MyProject.Forms.Form1
        If Not F.Visible Then F.Show()
        Dim KONIEC = Date.Now.AddSeconds(20)
        While Not F.Enabled AndAlso Date.Now < KONIEC
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return F
    End Function

    ''' <summary>
    ''' Runs the action, closes every message box it opens and returns their texts (Mono's message
    ''' box keeps its text in the field msgbox_text).
    ''' </summary>
    Function SPRAVY(ByVal AKCIA As Action) As String()
        Dim TEXTY As New List(Of String)
        Dim CASOVAC As New Timer With {.Interval = 100}
        AddHandler CASOVAC.Tick, Sub()
                                     For Each O In Application.OpenForms.Cast(Of Form)().Where(Function(X) X.GetType().Name = "MessageBoxForm").ToList()
                                         TEXTY.Add(CStr(O.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(O)))
                                         O.Close()
                                     Next
                                 End Sub
        CASOVAC.Start()
        Try
            AKCIA()
        Finally
            CASOVAC.Stop()
        End Try
        Return TEXTY.ToArray()
    End Function

    ''' <summary>
    ''' Raises a control's event through its own On... method, as the control does when the user acts.
    ''' </summary>
    Sub UDALOST(ByVal C As Control, ByVal NAZOV As String, Optional ByVal E As EventArgs = Nothing)
        GetType(Control).GetMethod(NAZOV, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, New Object() {If(E, EventArgs.Empty)})
    End Sub

End Module
