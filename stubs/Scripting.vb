' Stand-in for the Windows Scripting Runtime (scrrun.dll, COM), which can't be had here.
' Only the members WELLANIX calls: FileSystemObject.GetDriveName, GetDrive, CopyFile and
' Drive.SerialNumber, the identifier of the volume that holds the system ("/").
Imports System.Runtime.InteropServices

Namespace Scripting

    Public Class FileSystemObject

        ''' <summary>The drive part of a path: "c:" of "c:\x", "" for a path with none.</summary>
        Public Function GetDriveName(Path As String) As String
            If Path IsNot Nothing AndAlso Path.Length >= 2 AndAlso Path(1) = ":"c Then Return Path.Substring(0, 2)
            Return ""
        End Function

        Public Function GetDrive(DriveSpec As String) As Drive
            Return New Drive(DriveSpec)
        End Function

        Public Sub CopyFile(Source As String, Destination As String, Optional OverWriteFiles As Boolean = True)
            System.IO.File.Copy(Source, Destination, OverWriteFiles)
        End Sub

    End Class

    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

    Public Class Drive

        Private ReadOnly strPath As String

        Friend Sub New(DriveSpec As String)
            ' A drive letter names the system volume, the root of this machine's file system.
            strPath = If(DriveSpec Like "?:*" OrElse DriveSpec = "", "/", DriveSpec)
        End Sub

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function statvfs(path As String, buf As IntPtr) As Integer
        End Function

        ''' <summary>The volume's file-system id (statvfs f_fsid) folded to 32 bits.</summary>
        Public ReadOnly Property SerialNumber As Integer
            Get
                ' struct statvfs on 64-bit Linux: eight unsigned longs, then f_fsid.
                Dim buf As IntPtr = Marshal.AllocHGlobal(256)
                Try
                    If statvfs(strPath, buf) <> 0 Then Throw New System.IO.IOException("Drive not ready: " & strPath)
                    Dim fsid As Long = Marshal.ReadInt64(buf, 8 * IntPtr.Size)
                    Dim folded As Long = (fsid Xor (fsid >> 32)) And &HFFFFFFFFL
                    Return CInt(If(folded > Integer.MaxValue, folded - 4294967296L, folded))
                Finally
                    Marshal.FreeHGlobal(buf)
                End Try
            End Get
        End Property

    End Class

End Namespace
