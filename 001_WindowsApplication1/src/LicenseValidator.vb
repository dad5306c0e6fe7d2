Imports System.Security.Cryptography
Public Class LicenseValidator

    ''' <summary>
    ''' Changing this value invalidates every key already issued.
    ''' </summary>
    Private ReadOnly secretKey As String = "YOUR_LICENSE_SECRET" ' Tajný kľúč

    ' Metóda na získanie identifikátora stroja
    Public Function GetComputerId() As String
        Dim sysIdent As New SystemIdentifier()
        ' Využijeme napr. GetMachineFingerprint(), ktorá vracia kompaktný hash
        Return sysIdent.GetMachineFingerprint()
    End Function

    ' Metóda na generovanie očakávaného kľúča pre daný e-mail (a počítač)
    Public Function GenerateExpectedKey(userEmail As String) As String
        ' Nothing for userEmail throws. Trim and ToLower make differing case or surrounding spaces
        ' in the e-mail give the same key.
        Dim localComputerId As String = GetComputerId()

        ' Spájame email a secret
        Dim combinedText As String = userEmail.Trim().ToLower() & "|" & secretKey

        ' 1) HMAC-SHA256
        '    Kľúč je (email|secret)
        Dim keyBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(combinedText)

        ' 2) Správou je ComputerId, aby sa HMAC lišil pre iný stroj
        '    ALE pozor – ak chceme, aby to vyšlo aj pri offline aktivácii, 
        '    tak musí byť overené na tom istom stroji a s tým istým ComputerId.
        Dim computerIdBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(localComputerId)

        ' The key is HMAC-SHA256 of the machine fingerprint, keyed by "email|secret". A new CPU or
        ' startup disk therefore gives a different key.
        Using hmac As New System.Security.Cryptography.HMACSHA256(keyBytes)
            Dim hashBytes As Byte() = hmac.ComputeHash(computerIdBytes)

            ' 3) Prevedieme HMAC do reťazca (napr. Hex)
            Dim expectedKey As String = BitConverter.ToString(hashBytes).Replace("-", "").ToUpper()
            ' The 32 hash bytes become 64 uppercase hex characters without dashes.
            Return expectedKey
        End Using
    End Function

    ' Metóda na overenie, či zadaná licencia je pre daný e-mail a aktuálny počítač
    Public Function ValidateLicense(userEmail As String, inputKey As String) As Boolean
        Dim expectedKey As String = GenerateExpectedKey(userEmail)
        ' The input is trimmed and uppercased, so lowercase or padded keys still match. Nothing
        ' for inputKey throws.
        Return (inputKey.Trim().ToUpper() = expectedKey)
    End Function

End Class
