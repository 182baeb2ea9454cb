' Stand-in for the COM Scripting Runtime's FileSystemObject (not to be had here): only the members
' the program calls, doing the work with System.IO. Paths may use \ or / as separators.
Public Class FileSystemObject

    Public Function FolderExists(ByVal FolderSpec As String) As Boolean
        Return Directory.Exists(FolderSpec)
    End Function

    Public Function FileExists(ByVal FileSpec As String) As Boolean
        Return File.Exists(FileSpec)
    End Function

    ' Like the COM object, this fails when the folder exists or its parent is missing.
    Public Sub CreateFolder(ByVal Path As String)
        If Directory.Exists(Path) OrElse File.Exists(Path) Then Throw New IOException("File already exists: " & Path)
        If Not Directory.Exists(GetParentFolderName(Path.TrimEnd("\"c, "/"c))) Then Throw New DirectoryNotFoundException("Path not found: " & Path)
        Directory.CreateDirectory(Path)
    End Sub

    Public Sub DeleteFolder(ByVal FolderSpec As String, ByVal Force As Boolean)
        If Force Then
            For Each item As String In Directory.GetFileSystemEntries(FolderSpec, "*", SearchOption.AllDirectories)
                File.SetAttributes(item, File.GetAttributes(item) And Not FileAttributes.ReadOnly)
            Next
        End If
        Directory.Delete(FolderSpec, True)
    End Sub

    Public Sub DeleteFile(ByVal FileSpec As String, ByVal Force As Boolean)
        If Force Then File.SetAttributes(FileSpec, File.GetAttributes(FileSpec) And Not FileAttributes.ReadOnly)
        File.Delete(FileSpec)
    End Sub

    ' Like the COM object, overwriting a read-only destination fails.
    Public Sub CopyFile(ByVal Source As String, ByVal Destination As String, ByVal OverWriteFiles As Boolean)
        If File.Exists(Destination) AndAlso (File.GetAttributes(Destination) And FileAttributes.ReadOnly) <> 0 Then
            Throw New UnauthorizedAccessException("Permission denied: " & Destination)
        End If
        File.Copy(Source, Destination, OverWriteFiles)
    End Sub

    Public Function GetFileName(ByVal Path As String) As String
        Return Path.Substring(Path.LastIndexOfAny({"\"c, "/"c}) + 1)
    End Function

    Public Function GetParentFolderName(ByVal Path As String) As String
        Return Path.Substring(0, Math.Max(Path.LastIndexOfAny({"\"c, "/"c}), 0))
    End Function

End Class

Public Class FileSystemObjectClass
    Inherits FileSystemObject
End Class
