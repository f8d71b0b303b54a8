' Stand-in for the Windows registry values that regact reads and Mono's registry lacks: writes them
' from this machine (its machine id, kernel release and user name). The start command and the
' tests run it before the program reads them.
Imports System.IO
Imports Microsoft.Win32

Public Module HostRegistry
    Public Sub Main()
        Using k = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Cryptography")
            k.SetValue("MachineGuid", New Guid(File.ReadAllText("/etc/machine-id").Trim()).ToString())
        End Using
        Dim kernel = Environment.OSVersion.Version
        Using k = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
            k.SetValue("CurrentVersion", kernel.Major & "." & kernel.Minor)
            k.SetValue("BuildLab", File.ReadAllText("/proc/sys/kernel/osrelease").Trim())
            k.SetValue("RegisteredOwner", Environment.UserName)
        End Using
    End Sub
End Module
