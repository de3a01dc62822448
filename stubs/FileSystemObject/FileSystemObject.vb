Imports System.Runtime.InteropServices

''' <summary>
''' Stand-in for the Scripting.FileSystemObject COM class, compiled into 003 when it is not built
''' on Windows (there is no COM here): the members that GetDriveSerialNumber calls. A drive is
''' the mount point that holds a path, and its serial number the low 32 bits of that file
''' system's id.
''' </summary>
<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Public Function GetDriveName(ByVal Path As String) As String
        Dim full As String = IO.Path.GetFullPath(Path).TrimEnd("/"c) & "/"
        Return IO.DriveInfo.GetDrives().Select(Function(d) d.Name).Where(Function(n) full.StartsWith(n.TrimEnd("/"c) & "/")).OrderBy(Function(n) n.Length).Last()
    End Function

    Public Function GetDrive(ByVal DriveSpec As String) As Drive
        Return New Drive(DriveSpec)
    End Function

End Class

Public Class Drive
    Private ReadOnly _Name As String

    Public Sub New(ByVal Name As String)
        _Name = Name
    End Sub

    Public ReadOnly Property IsReady As Boolean
        Get
            Return New IO.DriveInfo(_Name).IsReady
        End Get
    End Property

    Public ReadOnly Property SerialNumber As Integer
        Get
            Dim stat As Mono.Unix.Native.Statvfs
            Mono.Unix.Native.Syscall.statvfs(_Name, stat)
            Return BitConverter.ToInt32(BitConverter.GetBytes(stat.f_fsid), 0)
        End Get
    End Property
End Class
