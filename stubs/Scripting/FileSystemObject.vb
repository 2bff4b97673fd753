' Replaces the Scripting runtime's FileSystemObject and Drive (scrrun.dll), as far as the
' program uses them: the drive of a path and that drive's serial number and size, over
' System.IO (and statvfs/GetVolumeInformation for the serial number).
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

    Public Class FileSystemObject

        ' "C:" for "C:\dir\file", "\\server\share" for a UNC path, "" where the path names no drive.
        Public Function GetDriveName(ByVal Path As String) As String
            If Path Is Nothing Then Return ""
            If Path.Length >= 2 AndAlso Path(1) = ":"c AndAlso Char.IsLetter(Path(0)) Then Return Path.Substring(0, 2)
            If Path.StartsWith("\\") Then
                Dim parts = Path.Substring(2).Split("\"c)
                If parts.Length >= 2 Then Return "\\" & parts(0) & "\" & parts(1)
            End If
            Return ""
        End Function

        Public Function GetDrive(ByVal DriveSpec As String) As Drive
            Return New Drive(DriveSpec)
        End Function
    End Class

    Public Class Drive
        Private ReadOnly info As DriveInfo

        Friend Sub New(ByVal spec As String)
            Dim root = spec
            ' A drive letter has no meaning on a Unix file system: its drive is the root's.
            If Path.DirectorySeparatorChar = "/"c AndAlso (spec.EndsWith(":") OrElse spec.EndsWith(":\")) Then root = "/"
            info = New DriveInfo(root)
            If Not info.IsReady Then Throw New IOException("Device unavailable")
        End Sub

        Public ReadOnly Property TotalSize As Object
            Get
                Return CDbl(info.TotalSize)
            End Get
        End Property

        Public ReadOnly Property SerialNumber As Integer
            Get
                Dim root = info.RootDirectory.FullName
                If Path.DirectorySeparatorChar = "/"c Then
                    ' struct statvfs on 64-bit Linux: f_fsid follows eight 8-byte fields.
                    Dim buf = Marshal.AllocHGlobal(256)
                    Try
                        If statvfs(root, buf) <> 0 Then Throw New IOException("Device unavailable")
                        Return Marshal.ReadInt32(buf, 64)
                    Finally
                        Marshal.FreeHGlobal(buf)
                    End Try
                End If
                Dim serial, maxLen, flags As UInteger
                If Not GetVolumeInformationW(root, Nothing, 0, serial, maxLen, flags, Nothing, 0) Then Throw New IOException("Device unavailable")
                Return BitConverter.ToInt32(BitConverter.GetBytes(serial), 0)
            End Get
        End Property

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function statvfs(ByVal path As String, ByVal buf As IntPtr) As Integer
        End Function

        <DllImport("kernel32", CharSet:=CharSet.Unicode, SetLastError:=True)>
        Private Shared Function GetVolumeInformationW(ByVal root As String, ByVal name As Text.StringBuilder, ByVal nameSize As Integer, ByRef serial As UInteger, ByRef maxLen As UInteger, ByRef flags As UInteger, ByVal fsName As Text.StringBuilder, ByVal fsNameSize As Integer) As Boolean
        End Function
    End Class
End Namespace
