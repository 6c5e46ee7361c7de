' Stand-in for the maker's Machine.MachineInfo library: the id of this workstation, computed from
' the machine itself, and its licence (there is none here).
Namespace Machine
    Public Class MachineInfo

        ''' <summary>
        ''' The machine's own key (/etc/machine-id, else host name and the first MAC address),
        ''' hashed. RealCode gives the whole hash; otherwise its first 16 digits in groups of four.
        ''' </summary>
        Public Function GetMachineId(RealCode As Boolean) As String
            Dim key As String
            If File.Exists("/etc/machine-id") Then
                key = File.ReadAllText("/etc/machine-id").Trim()
            Else
                Dim nic = NetworkInterface.GetAllNetworkInterfaces().FirstOrDefault(Function(n) n.NetworkInterfaceType <> NetworkInterfaceType.Loopback)
                key = Environment.MachineName & If(nic Is Nothing, "", nic.GetPhysicalAddress().ToString())
            End If
            Dim hash As String
            Using sha As SHA256 = SHA256.Create()
                hash = BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(key))).Replace("-", "")
            End Using
            If RealCode Then Return hash
            Return String.Join("-", Enumerable.Range(0, 4).Select(Function(i) hash.Substring(i * 4, 4)))
        End Function

        ''' <summary>
        ''' No licence is held on this machine, so the answer is always empty.
        ''' </summary>
        Public ReadOnly Property Licence As String
            Get
                Return String.Empty
            End Get
        End Property

    End Class
End Namespace
