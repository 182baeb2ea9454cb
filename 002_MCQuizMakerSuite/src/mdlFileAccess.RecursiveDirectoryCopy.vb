' Copies a directory tree: the destination folder is created if missing, subfolders are copied
' first by recursion when requested, and then this folder's files are copied.
Imports System.Math
Imports System.IO
Imports System.String
Imports System
Imports System.Environment
Imports System.Security
Imports System.Drawing.Graphics
Imports System.Drawing.Image
Imports Microsoft.Win32

Partial Module mdlFileAccess


    Private Sub RecursiveDirectoryCopy(ByVal sourceDir As String, ByVal destDir As String, _
    ByVal fRecursive As Boolean, ByVal overWrite As Boolean)

        Dim di As DirectoryInfo, uni As System.IO.DirectoryInfo

        ' A trailing separator lets destDir & a child name form a valid path, and lets the file
        ' loop swap the source prefix for the destination one.
        If Not sourceDir.EndsWith(Path.DirectorySeparatorChar.ToString) Then
            sourceDir += Path.DirectorySeparatorChar
        End If

        If Not destDir.EndsWith(Path.DirectorySeparatorChar.ToString) Then
            destDir += Path.DirectorySeparatorChar
        End If

        di = New DirectoryInfo(destDir)

        ' Check if the destination directory exists and, if not, create it. 
        If Not di.Exists Then
            di.Create()
        End If
        di = Nothing

        If fRecursive Then
            ' Only first-level subfolders are listed here; each recursive call handles its own
            ' children.
            For Each d As String In Directory.GetDirectories(sourceDir)
                Dim udi As New DirectoryInfo(d)
                uni = New System.IO.DirectoryInfo(destDir & udi.Name)

                If Not uni.Exists Then uni.Create()
                RecursiveDirectoryCopy(udi.FullName, uni.FullName, fRecursive, overWrite)
                udi = Nothing
                uni = Nothing
            Next
        End If

        For Each f As String In Directory.GetFiles(sourceDir)
            Dim udi, destFile As System.IO.FileInfo

            udi = New FileInfo(f)
            ' Example: C:\a\x.txt, with source C:\a\ and destination D:\b\, becomes D:\b\x.txt.
            destFile = New FileInfo(Strings.Replace(f, sourceDir, destDir))

            If Not destFile.Exists Then
                udi.CopyTo(destFile.FullName, overWrite)

            ElseIf udi.Length <> destFile.Length AndAlso overWrite Then
                udi.CopyTo(destFile.FullName, overWrite)

            ElseIf udi.Length <> destFile.Length Then
            End If
            udi = Nothing
            destFile = Nothing
        Next
    End Sub

End Module
