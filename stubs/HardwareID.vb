' Stand-in for IntelliLock.Licensing.HardwareID, which can't be had: an ID computed from facts of this machine.
Namespace IntelliLock.Licensing
    Public Class HardwareID
        ' Each flag takes one fact in or out; the same flags give the same ID on every call.
        Public Shared Function GetHardwareID(processor As Boolean, disk As Boolean, machine As Boolean, network As Boolean, system As Boolean, host As Boolean) As String
            Dim facts As New List(Of String)
            If processor Then facts.Add(Environment.ProcessorCount & " cores, " & IntPtr.Size * 8 & " bit")
            If disk Then facts.Add(String.Join(",", DriveInfo.GetDrives().Where(Function(d) d.IsReady AndAlso d.DriveType = DriveType.Fixed).Select(Function(d) d.Name & ":" & d.TotalSize)))
            If machine AndAlso File.Exists("/etc/machine-id") Then facts.Add(File.ReadAllText("/etc/machine-id").Trim())
            If network Then facts.Add(String.Join(",", NetworkInterface.GetAllNetworkInterfaces().Select(Function(n) n.GetPhysicalAddress().ToString()).OrderBy(Function(a) a)))
            If system Then facts.Add(Environment.OSVersion.VersionString)
            If host Then facts.Add(Environment.MachineName)
            Using sha As SHA256 = SHA256.Create()
                Dim hash As String = BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(String.Join("|", facts)))).Replace("-", "")
                Return String.Join("-", Enumerable.Range(0, 5).Select(Function(i) hash.Substring(i * 4, 4)))
            End Using
        End Function
    End Class
End Namespace
