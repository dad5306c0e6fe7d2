' Placeholders, one line each, for the routines that have their own issue. Each is removed from
' this file when it is written for real.
Partial Public Class Form1
    Public Function DETEKCIA_UZLOV(ByVal S As PROFIL_START, ByVal L() As USECKA, ByVal K() As KRUH) As UNIVERZALNY_PROFIL_STR()
        Throw New NotImplementedException("DETEKCIA_UZLOV")
    End Function
    Public Function PROFILY_PODLA_RETAZCOV(ByVal RETAZEC As String, ByVal NAZOV As String) As UNIVERZALNY_PROFIL_STR()
        Throw New NotImplementedException("PROFILY_PODLA_RETAZCOV")
    End Function
    Public Function GenerateRozlozenie(ByVal polotovar() As Utvar, ByVal diel() As Utvar, ByVal op As Integer, ByVal strategia As Integer, ByVal maxX As Decimal, ByVal maxY As Decimal) As Utvar()
        Throw New NotImplementedException("GenerateRozlozenie")
    End Function
    Public Function PROCEDURA_PISMO(ByVal F As Font, ByVal TEXT As String, ByVal BOD As PointF, ByVal MIN_DLZKA As Double) As VYSTUP_PISMO()
        Throw New NotImplementedException("PROCEDURA_PISMO")
    End Function
End Class

Partial Public Class Form_geometria_z_textu
    Private Sub Button_ok_Click(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("Button_ok_Click")
    End Sub
End Class
