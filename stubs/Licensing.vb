' Stands in for Licensing.Library, an outside licence library that checks a licence key kept in
' the Windows registry. No key is checked here: the program always runs as its own trial.
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text

Namespace Licensing

    Public NotInheritable Class Library

        ' No registry key, setting or date makes this pass.
        Public Shared Function VerifyLicensingThruRegistery() As Boolean
            Return False
        End Function

        ' A fingerprint of this machine: a hash of its name, OS, processor count and the MAC
        ' addresses of its network adapters, shown as groups of hex digits.
        Public Shared Function GetFingerPrintForThisPC() As String
            Dim macs = NetworkInterface.GetAllNetworkInterfaces().
                Where(Function(n) n.NetworkInterfaceType <> NetworkInterfaceType.Loopback).
                Select(Function(n) n.GetPhysicalAddress().ToString()).Where(Function(m) m <> "").OrderBy(Function(m) m)
            Dim facts = String.Join("|", Environment.MachineName, Environment.OSVersion.VersionString, Environment.ProcessorCount, String.Join(",", macs))
            Dim hash As Byte()
            Using sha = SHA256.Create()
                hash = sha.ComputeHash(Encoding.UTF8.GetBytes(facts))
            End Using
            Dim hex = BitConverter.ToString(hash, 0, 10).Replace("-", "")
            Return String.Join("-", Enumerable.Range(0, 5).Select(Function(i) hex.Substring(i * 4, 4)))
        End Function

    End Class

End Namespace
