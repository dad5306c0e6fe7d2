''' <summary>
''' Program sa spusti z vlastneho kodu s dodanymi datami SILEXDATA (bez licencie),
''' jazykovy subor da texty na ich pozicie a registracia odmietne zly email aj zly kluc.
''' Program cita data z Application.StartupPath, preto sa testy spustaju bezcom v priecinku testov.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Start writes machine_id_code into this folder, and a rejected registration must leave
    ''' serial_key_code and email_code absent from it.
    ''' </summary>
    Private Shared ReadOnly REG As String = Path.Combine(Application.StartupPath, "SILEXDATA", "REG")

    <Fact>
    Sub Start_prebehne_bez_licencie_a_da_texty_jazyka()
        ' SPUSTENY_FORM1 waits for the load to finish and resets the model, so these assertions
        ' see the state right after start.
        Dim F = SPUSTENY_FORM1()

        Assert.True(F.Enabled)
        Assert.Equal("Súbor:", F.GroupBox_subor.Text)
        Assert.Equal("nelicencované", F.PREKLAD_REGISTRACIA_NELICENCOVANE)
        Assert.False(F.AKTIVOVANY_NEAKTIVOVANY)
        Assert.Same(F.IKONA_LOCKED_KEY, F.Panel_register.BackgroundImage)
        ' The form is sized to the primary screen's working area, not its full bounds.
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Size, F.Size)
        Assert.True(File.Exists(Path.Combine(REG, "machine_id_code")))
    End Sub

    <Fact>
    Sub Jazykovy_subor_da_texty_na_pozicie_a_skonci_na_chybajucom_zazname()
        Dim F = SPUSTENY_FORM1()
        Dim LANG As String = Path.Combine(Application.StartupPath, "SILEXDATA", "LANG")
        ' LANG_SK bez zaznamu [STAVOVY_RIADOK], s vlastnymi textami [HLAVNY_FORMULAR] na konci suboru.
        Dim ZAZNAMY = File.ReadAllText(Path.Combine(LANG, "LANG_SK")).Split(";"c).
            Where(Function(Z) Not Z.Contains("[STAVOVY_RIADOK]") AndAlso Not Z.Contains("[HLAVNY_FORMULAR]")).ToList()
        ' Records are split on ';', so this record goes before the last piece, ahead of whatever
        ' text follows the final ';'; its slash-separated values are read by position, and P2 is
        ' never checked.
        ZAZNAMY.Insert(ZAZNAMY.Count - 1, Environment.NewLine & "[HLAVNY_FORMULAR]/S1/P2/O3/OP4/C5")
        Dim SUBOR As String = Path.Combine(LANG, "LANG_TEST")
        File.WriteAllText(SUBOR, String.Join(";", ZAZNAMY))
        ' Each field is set to the sentinel "pred" so the test can tell which fields the load
        ' overwrote and which it left alone.
        F.PREKLAD_ZAVADZAM_POSTUP = "pred"
        F.PREKLAD_STAVOVY_RIADOK_BODY = "pred"
        F.PREKLAD_REGISTRACIA_NELICENCOVANE = "pred"
        Try
            ' The file has no [STAVOVY_RIADOK] record, so the load is expected to throw when it
            ' reaches that record; Finally deletes the temporary file even when the assertion
            ' fails.
            Assert.Throws(Of IndexOutOfRangeException)(Sub() F.PREKLAD_ZO_SUBORU("LANG_TEST"))
        Finally
            File.Delete(SUBOR)
        End Try

        Assert.Equal("S1", F.GroupBox_subor.Text)
        Assert.Equal("O3", F.GroupBox_objekty.Text)
        Assert.Equal("C5", F.GroupBox_cnc.Text)
        Assert.Equal("OP4", F.PREKLAD_HLAVNY_FORMULAR_OPERACIE)
        ' Zaznam pred chybajucim sa nacital, chybajuci a dalsie zostali, ako boli.
        Assert.NotEqual("pred", F.PREKLAD_ZAVADZAM_POSTUP)
        Assert.Equal("pred", F.PREKLAD_STAVOVY_RIADOK_BODY)
        Assert.Equal("pred", F.PREKLAD_REGISTRACIA_NELICENCOVANE)
        ' The shipped Slovak texts are loaded again, because later tests share this Form1 and
        ' compare against them.
        F.PREKLAD_ZO_SUBORU("LANG_SK")
    End Sub

    <Fact>
    Sub Registracia_odmietne_zly_email_aj_zly_kluc()
        Dim F = SPUSTENY_FORM1()
        Dim R = WindowsApplication1.My.MyProject.Forms.Form_REGISTER
        F.ZAVED_INSTRUKCIU_REGISTRACIA()
        ' Opening the registration fills the computer-id box with the machine fingerprint.
        Assert.Equal(F.HARDWARE_KEY.GetMachineFingerprint(), R.TextBox_Computer_id.Text)

        R.TextBox_email.Text = "meno.domena.sk"
        ' The email has no '@', so the format check rejects it before the 64-character key is
        ' judged, and exactly one message appears.
        R.TextBox_key.Text = New String("A"c, 64)
        Assert.Equal({F.PREKLAD_REGISTRACIA_MSG_NEPLATNY_FORMAT_EMAILU}, SPRAVY(Sub() R.Button_ok.PerformClick()))

        R.TextBox_email.Text = "meno@domena.sk"
        ' With a well-formed email, only the key check is left, and it rejects the key.
        Assert.Equal({F.PREKLAD_REGISTRACIA_MSG_NEPLATNY_LICENCNY_KLUC}, SPRAVY(Sub() R.Button_ok.PerformClick()))

        Assert.False(F.AKTIVOVANY_NEAKTIVOVANY)
        Assert.Same(F.IKONA_LOCKED_KEY, F.Panel_register.BackgroundImage)
        Assert.True(R.Visible)
        Assert.False(File.Exists(Path.Combine(REG, "serial_key_code")))
        Assert.False(File.Exists(Path.Combine(REG, "email_code")))
    End Sub

    <Fact>
    Sub Kazdy_start_da_novym_prvkom_ine_ID()
        ' Mono drzi generator Rnd kazdeho vlakna zvlast, preto je start na novom vlakne (jeho vlastny
        ' Form1 a Form1_Load) ako nove spustenie programu.
        Dim ID_PO_STARTE = Function() As Integer
                               Dim ID As Integer, CHYBA As Exception = Nothing
                               ' Form1 is a per-thread default instance, so each thread gets a new
                               ' Form1 and its own Form1_Load, as a fresh program start does.
                               Dim V As New Threading.Thread(Sub()
                                                                 Dim F = WindowsApplication1.My.MyProject.Forms.Form1
                                                                 Try
                                                                     F.Show()
                                                                     ' A segment from (0,0) to (10,0) is appended, and
                                                                     ' the ID it receives is read back from the last line
                                                                     ' of PRIAMKA.
                                                                     F.PRIPOJ_PRIAMKY_S_AUTENTICKYMI_ID_DO_PRIAMOK({New Form1.USECKA With {.X2 = 10}})
                                                                     ID = F.PRIAMKA.Last().ID
                                                                 Catch ex As Exception
                                                                     ' An exception on the worker thread would not fail
                                                                     ' the test, so it is kept and rethrown on the test
                                                                     ' thread after Join.
                                                                     CHYBA = ex
                                                                 End Try
                                                                 WindowsApplication1.My.MyProject.Forms.Form_logo_screen.Dispose()
                                                                 F.Dispose()
                                                             End Sub)
                               ' Windows Forms needs a single-threaded apartment to create and
                               ' show forms.
                               V.SetApartmentState(Threading.ApartmentState.STA)
                               V.Start()
                               V.Join()
                               If CHYBA IsNot Nothing Then Throw New Exception("chyba pri starte", CHYBA)
                               Return ID
                           End Function
        ' Two separate starts must give different IDs to their first new element.
        Assert.NotEqual(ID_PO_STARTE(), ID_PO_STARTE())
    End Sub

End Class
