' Stand-in for the Windows Script Runtime's FileSystemObject (COM, not on Linux), reached through
' CreateObject("Scripting.FileSystemObject"): only GetFolder and Folder.Size, read from the disk.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function GetFolder(FolderPath As String) As Folder
            If Not Directory.Exists(FolderPath) Then Throw New DirectoryNotFoundException("Path not found: " & FolderPath)
            Return New Folder(FolderPath)
        End Function
    End Class

    Public Class Folder
        Private ReadOnly path As String

        Friend Sub New(folderPath As String)
            path = folderPath
        End Sub

        ' Bytes in all files of the folder and of its subfolders.
        Public ReadOnly Property Size As Long
            Get
                Return New DirectoryInfo(path).EnumerateFiles("*", SearchOption.AllDirectories).Sum(Function(f) f.Length)
            End Get
        End Property
    End Class

End Namespace
