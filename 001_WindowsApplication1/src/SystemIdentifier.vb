Imports System.Text
Imports System.Security.Cryptography
Imports System.Management
Public Class SystemIdentifier

    ' Vráti sériové číslo (alebo ID) disku, z ktorého beží aplikácia.
    Public Shared Function GetStartupDiskSerialNumber() As String
        ' Any WMI failure is swallowed and ends in "UNKNOWN_DISK", so this method does not throw.
        Try
            ' Získanie písmena disku, z ktorého beží aplikácia (napr. "C:\").
            Dim appPath As String = System.IO.Path.GetPathRoot(Application.StartupPath)
            ' For "C:\App" the root is "C:\" and the key becomes "C:". A root that is not a drive
            ' letter matches no logical disk and falls through to the fallback.
            Dim driveLetter As String = appPath.TrimEnd("\"c) ' Získa napr. "C:"

            ' 1. Získanie informácií o diskoch pripojených k LogicalDisk
            Dim ld As New ManagementObjectSearcher("ASSOCIATORS OF {Win32_LogicalDisk.DeviceID='" & driveLetter & "'} WHERE AssocClass = Win32_LogicalDiskToPartition")
            ' The lookup goes from logical disk to partition, then from partition to physical
            ' drive. The first drive with a non-blank SerialNumber wins; otherwise its DeviceID is
            ' used.
            For Each pLD As ManagementObject In ld.Get()
                Dim partitionId As String = pLD("DeviceID").ToString()

                ' 2. Získanie informácií o DiskDrive (z ktorého DiskPartition)
                Dim ddp As New ManagementObjectSearcher("ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" & partitionId & "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition")
                For Each pDDP As ManagementObject In ddp.Get()
                    ' Skúšame SerialNumber, potom DeviceID ako fallback
                    Dim serialNumber As String = TryCast(pDDP("SerialNumber"), String)
                    If Not String.IsNullOrWhiteSpace(serialNumber) Then
                        ' Trimming keeps padded serials from producing a different fingerprint.
                        Return serialNumber.Trim()
                    End If

                    Dim deviceID As String = TryCast(pDDP("DeviceID"), String)
                    If Not String.IsNullOrWhiteSpace(deviceID) Then
                        Return deviceID.Trim()
                    End If
                Next
            Next
        Catch ex As Exception
            ' Ak nedokážeme získať ID disku, vrátime default
        End Try

        ' Fallback
        Return "UNKNOWN_DISK"
    End Function


    ' Získa CPU ID pomocou WMI (Win32_Processor).
    Public Shared Function GetCpuId() As String
        Try
            ' Only the first processor is read. A missing ProcessorId makes ToString throw, which
            ' is caught and yields "UNKNOWN_CPU".
            Dim searcher As New ManagementObjectSearcher("SELECT ProcessorId FROM Win32_Processor")
            For Each obj As ManagementObject In searcher.Get()
                ' Vo väčšine prípadov staci prvý záznam
                Return obj("ProcessorId").ToString().Trim()
            Next
        Catch ex As Exception
            Return "UNKNOWN_CPU"
        End Try

        Return "UNKNOWN_CPU"
    End Function

    ' Metóda, ktorá vypočíta SHA256 hash zo zadaného reťazca
    Public Function ComputeSha256Hash(ByVal rawData As String) As String
        ' Output is 64 lowercase hex characters. Nothing for rawData throws ArgumentNullException.
        Dim sha256Hash As SHA256 = SHA256.Create()
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(rawData)
        Dim hash() As Byte = sha256Hash.ComputeHash(bytes)

        Dim builder As New StringBuilder()
        Dim b As Byte
        For Each b In hash
            builder.Append(b.ToString("x2"))
        Next
        Return builder.ToString()
    End Function

    ' Vytvorenie unikátneho ID stroja, priechod SHA-256 hashom pre 
    ' anonymizáciu a rovnomernú dĺžku reťazca.
    '
    Public Function GetMachineFingerprint() As String
        ' The input is "cpuId|diskId". Changing either part, the separator or the order changes
        ' every fingerprint and every licence key derived from it. When both lookups fail, all
        ' such machines share the fingerprint of "UNKNOWN_CPU|UNKNOWN_DISK".
        Dim cpuId As String = GetCpuId()
        Dim diskId As String = GetStartupDiskSerialNumber()

        ' Kombinácia (CPU ID + Disk ID)
        Dim combined As String = cpuId & "|" & diskId
        Return ComputeSha256Hash(combined)
    End Function

End Class
