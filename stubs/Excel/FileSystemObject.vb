' Stand-in for scripting.filesystemobject: the folder calls AutoWorks makes (GetFolder, SubFolders, Path), on System.IO.
' Paths are joined with "\" like the callers; MONO_IOMAP=all makes them work on Linux.
Imports System.Runtime.InteropServices

Namespace Scripting
    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function GetFolder(FolderPath As String) As Folder
            If Not Directory.Exists(FolderPath) Then Throw New DirectoryNotFoundException("Path not found: " & FolderPath)
            Return New Folder(FolderPath.TrimEnd("\"c, "/"c))
        End Function
    End Class

    Public Class Folder
        Public ReadOnly Property Path As String
        Friend Sub New(p As String)
            Path = p
        End Sub
        Public ReadOnly Property SubFolders As List(Of Folder)
            Get
                Return Directory.GetDirectories(Path).OrderBy(Function(d) d, StringComparer.OrdinalIgnoreCase).Select(Function(d) New Folder(Path & "\" & IO.Path.GetFileName(d))).ToList()
            End Get
        End Property
    End Class
End Namespace
