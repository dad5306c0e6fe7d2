''' <summary>
''' Program sa spusti s pravidlami a prazdnym dokumentom (otvorenie suboru a drahu skusa PraceTesty).
''' </summary>
<Collection("Editor")>
Public Class StartTesty

    <Fact>
    Sub Program_sa_spusti_s_pravidlami_a_prazdnym_dokumentom()
        Editor.Spusti(Sub()
                          Dim f = Editor.NoveOkno()
                          Dim pravidla = f.HI_AR.Select(Function(h) h.MENO).ToList()
                          ' Each character of the string is one address letter, so every letter
                          ' from G through T needs a rule named FANUC_ followed by that letter.
                          For Each adresa In "GMFXYZIJKPQRSHT"
                              Assert.Contains("FANUC_" & adresa, pravidla)
                          Next
                          ' An empty document shows as exactly one chain entry with no rows.
                          Assert.Equal(1, f.RETAZEC.Count)
                          Assert.Equal(0, f.RETAZEC(0).RIADOK.Count)
                          Assert.NotNull(f.Icon)
                          Assert.NotNull(f.Panel_open_file.BackgroundImage)
                          ' Assert.Equal compares the arrays element by element, so the order of
                          ' the values must match as well.
                          Assert.Equal({0, 1, 2, 3, 81, 82, 83, 84, 80}, CType(Editor.Pole(f, "ZOZNAM_TYPOV_POSUVU"), Integer()))
                      End Sub)
    End Sub

End Class
