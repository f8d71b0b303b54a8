' Stand-in for the Windows object WScript.Shell: only Run, which hands a command (a mailto: or
' http: link, a program and its argument) to this machine's own opener.
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")> Public Class Shell
    ''' <summary>Starts the command with shell execute; throws when nothing here can open it, as the real one does.</summary>
    Public Sub Run(ByVal command As String)
        Process.Start(New ProcessStartInfo(command) With {.UseShellExecute = True})
    End Sub
End Class
