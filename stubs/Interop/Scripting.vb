' Stand-in for Windows' scripting runtime (Scripting.FileSystemObject), which CreateObject finds by
' this full name. A drive is the volume that holds a path: its name is the volume's mount point and
' its serial number the volume's file-system id (statvfs' f_fsid, read through Mono.Posix).
Imports Mono.Unix.Native

Namespace Scripting
    Public Class FileSystemObject
        Public Function GetDriveName(Path As String) As String
            Dim dir As String = IO.Path.GetFullPath(Path)
            Dim st, up As Stat
            If Syscall.stat(dir, st) <> 0 Then Return ""
            Dim parent As IO.DirectoryInfo = IO.Directory.GetParent(dir.TrimEnd("/"c))
            While parent IsNot Nothing AndAlso Syscall.stat(parent.FullName, up) = 0 AndAlso up.st_dev = st.st_dev
                dir = parent.FullName
                parent = parent.Parent
            End While
            Return dir
        End Function

        Public Function GetDrive(DriveSpec As String) As Drive
            Return New Drive(DriveSpec)
        End Function
    End Class

    Public Class Drive
        Private ReadOnly info As Statvfs
        Public ReadOnly IsReady As Boolean

        Friend Sub New(path As String)
            IsReady = path <> "" AndAlso Syscall.statvfs(path, info) = 0
        End Sub

        Public ReadOnly Property SerialNumber As Long
            Get
                Return BitConverter.ToInt64(BitConverter.GetBytes(info.f_fsid), 0)
            End Get
        End Property
    End Class
End Namespace
