''' <summary>
''' Chyby najdene pri skusani spusteneho editora, kazda cez ovladace programu.
''' </summary>
<Collection("Editor")>
Public Class PouzivatelTesty

    ''' <summary>
    ''' Reads the private CameraPos and CameraTarget fields by reflection and returns their
    ''' straight-line distance, which is how the test measures zoom. For example, camera (0,0,10)
    ''' and target (0,0,0) give 10.
    ''' </summary>
    Private Shared Function Vzdialenost_kamery(f As editor_cnc.Form1) As Double
        Dim k As editor_cnc.Point3D = Editor.Pole(f, "CameraPos")
        Dim c As editor_cnc.Point3D = Editor.Pole(f, "CameraTarget")
        Return Math.Sqrt((k.X - c.X) ^ 2 + (k.Y - c.Y) ^ 2 + (k.Z - c.Z) ^ 2)
    End Function

    ''' <summary>Koliesko ide panelu s fokusom (Panel_CODE); s mysou nad 3D pohladom priblizuje.</summary>
    <Fact>
    Sub Koliesko_nad_3D_pohladom_priblizi_aj_ked_ma_fokus_panel_kodu()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' Opening 100 lines ("G1 X0" to "G1 X99") gives the code panel text it
                          ' could scroll. A wrong routing of the wheel would then show up as a
                          ' moved viewport.
                          Editor.Otvor(f, Enumerable.Range(0, 100).Select(Function(i) "G1 X" & i).ToArray())
                          Dim v = f.Panel_3DVIEW
                          ' The real screen cursor is saved because the test moves it. The Finally
                          ' block puts it back so later tests start from where it was.
                          Dim povodna = Cursor.Position
                          Try
                              ' The mouse is put over the centre of the 3D view, while the wheel
                              ' event itself is sent to Panel_CODE, the control that has the
                              ' focus.
                              Cursor.Position = v.PointToScreen(New Point(v.Width \ 2, v.Height \ 2))
                              Dim d0 = Vzdialenost_kamery(f)
                              ' Delta -120 is one notch. The 10,10 in the arguments are panel
                              ' coordinates and do not say where the mouse really is.
                              Editor.Udalost(f.Panel_CODE, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, -120))
                              ' One notch back must scale the distance by 1.2. For example, 50
                              ' becomes 60, checked to 6 decimal places.
                              Assert.Equal(d0 * 1.2, Vzdialenost_kamery(f), 6)
                              ' The text viewport must stay at Y 0. The same notch over the code
                              ' panel moves it by -16 (see PraceTesty), so this shows the wheel
                              ' zoomed the view instead of scrolling the text.
                              Assert.Equal(0, CType(Editor.Pole(f, "VIEWPORT_POS"), Point).Y)
                          Finally
                              Cursor.Position = povodna
                          End Try
                      End Sub)
    End Sub

    <Fact>
    Sub Prazdny_subor_je_jeden_prazdny_riadok_do_ktoreho_sa_da_pisat()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' With no lines, Otvor writes an empty file. The editor must still hold
                          ' one empty row, not zero, so that the typing below has a line to go
                          ' into.
                          Editor.Otvor(f)
                          Assert.Equal(1, f.RETAZEC.Count)
                          Editor.Pis(f, "G1 X5")
                          Assert.Equal("G1 X5", Editor.Text(f))
                      End Sub)
    End Sub

    <Fact>
    Sub Po_zmene_velkosti_okna_posuvnik_ostane_medzi_tlacidlami()
        Editor.Spusti(Sub()
                          Dim f = Editor.Okno()
                          ' Ten PageDown presses on 100 lines move the view well down, so the
                          ' scrollbar thumb is away from the top arrow before the resize.
                          Editor.Otvor(f, Enumerable.Range(0, 100).Select(Function(i) "G1 X" & i).ToArray())
                          Dim p = f.Panel_CODE
                          For i = 1 To 10
                              Editor.Klaves(f, Keys.PageDown)
                          Next
                          Try
                              ' Shrinking the form by 100 px makes the panel shorter. The thumb's
                              ' bottom edge must then stay between 16 and the panel height minus
                              ' 16, that is, inside the two 16 px arrow areas.
                              f.Height -= 100
                              Dim bezec As Rectangle = Editor.Pole(f, "SCROOL_VERICAL_AREA_RANGE")
                              Assert.InRange(bezec.Bottom, 16, p.Height - 16)
                          Finally
                              ' The form is a shared default instance, so its height is put back
                              ' even when the assert fails.
                              f.Height += 100
                          End Try
                      End Sub)
    End Sub

End Class
