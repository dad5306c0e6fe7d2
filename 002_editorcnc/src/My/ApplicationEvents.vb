Namespace My

    Partial Friend Class MyApplication

        'Subor zadany na prikazovom riadku (Otvorit s...) otvori Form1_Shown cez NOVY_SUBOR_ARGUMENTOM.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then
                Form1.DEFINOVANY_ARGUMENTOM = True
                Form1.DEFINOVANY_ARGUMENTOM_FILE = e.CommandLine(0)
            End If
        End Sub

    End Class

End Namespace
