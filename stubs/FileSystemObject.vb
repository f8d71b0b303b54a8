' Stand-in for the Windows object Scripting.FileSystemObject: only the members that
' regact.getIndividual calls, answered from this machine's runtime folder and the mounted volume
' it lies on (/proc/self/mountinfo).
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Scripting.FileSystemObject")> Public Class FileSystemObject
    ''' <summary>0, the Windows folder: here the folder of the runtime's system libraries.</summary>
    Public Function GetSpecialFolder(ByVal folderSpec As Integer) As String
        Return RuntimeEnvironment.GetRuntimeDirectory()
    End Function

    Public Function GetAbsolutePathName(ByVal path As String) As String
        Return IO.Path.GetFullPath(path)
    End Function

    ''' <summary>The mount point of the volume that holds the path.</summary>
    Public Function GetDriveName(ByVal path As String) As String
        Dim full = GetAbsolutePathName(path), best = "/"
        For Each m In Mounts()
            If (full & "/").StartsWith(m(4).TrimEnd("/"c) & "/") AndAlso m(4).Length > best.Length Then best = m(4)
        Next
        Return best
    End Function

    Public Function GetDrive(ByVal driveName As String) As Drive
        Return New Drive(Mounts().Last(Function(m) m(4) = driveName)(2))
    End Function

    Private Shared Function Mounts() As IEnumerable(Of String())
        Return File.ReadAllLines("/proc/self/mountinfo").Select(Function(l) l.Split(" "c))
    End Function
End Class

Public Class Drive
    ''' <summary>The volume's device number (major:minor), as Windows gives a volume's serial number.</summary>
    Public ReadOnly SerialNumber As Integer

    Sub New(ByVal device As String)
        Dim parts = device.Split(":"c)
        SerialNumber = (CInt(parts(0)) << 20) Or CInt(parts(1))
    End Sub
End Class
