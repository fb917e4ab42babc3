' Stand-in for IntelliLock (licence checking). There is no licence here: the check always refuses, and
' the hardware validation code is computed from this machine's identity.
Imports System.IO
Imports System.Net.NetworkInformation

Namespace IntelliLock.Licensing

    Public Enum LicenseStatus
        Licensed
        NotChecked
        HardwareNotMatched
        LicenseFileNotFound
    End Enum

    Public Class EvaluationMonitor
        Public Shared ReadOnly Instance As New EvaluationMonitor

        ''' <summary>Always refuses: no licence file ships with the program.</summary>
        Public Function CheckEvaluation() As LicenseStatus
            Return LicenseStatus.LicenseFileNotFound
        End Function
    End Class

    Public Class HardwareID
        ''' <summary>A code in groups of four hex digits, hashed from the chosen parts of this machine's identity.</summary>
        Public Shared Function GenerateSystemHardwareValidateCode(UseCPU As Boolean, UseMachineId As Boolean, UseMachineName As Boolean,
                                                                  UseBIOS As Boolean, UseMAC As Boolean, UseOS As Boolean) As String
            Dim Parts As New List(Of String)
            If UseCPU Then Parts.Add(Environment.ProcessorCount & " " & ReadFirst("/proc/cpuinfo", "model name"))
            If UseMachineId Then Parts.Add(ReadFirst("/etc/machine-id", ""))
            If UseMachineName Then Parts.Add(Environment.MachineName)
            If UseBIOS Then Parts.Add(ReadFirst("/sys/class/dmi/id/bios_version", ""))
            If UseMAC Then Parts.Add(String.Join(",", NetworkInterface.GetAllNetworkInterfaces().Where(Function(n) n.NetworkInterfaceType <> NetworkInterfaceType.Loopback).Select(Function(n) n.GetPhysicalAddress().ToString())))
            If UseOS Then Parts.Add(Environment.OSVersion.ToString())
            Using Sha = System.Security.Cryptography.SHA256.Create()
                Dim Hex = String.Concat(Sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(String.Join("|", Parts))).Take(10).Select(Function(b) b.ToString("X2")))
                Return String.Join("-", Enumerable.Range(0, 5).Select(Function(i) Hex.Substring(i * 4, 4)))
            End Using
        End Function

        Private Shared Function ReadFirst(FilePath As String, Prefix As String) As String
            Try
                Return File.ReadLines(FilePath).FirstOrDefault(Function(l) l.StartsWith(Prefix))
            Catch ex As Exception
                Return ""
            End Try
        End Function
    End Class

End Namespace
