' Copies background pictures embedded in the program's resources out to image files in the user's
' projects folder, and deletes a file together with its whole folder. Both functions use the
' Scripting runtime's FileSystemObject to split paths, check existence and delete.
' TransferResourceFile reduces the given path to a bare file name and looks that name up among the
' embedded backgrounds. It then saves the picture under Resources\Images in UserProjectsFolder
' when the name and the module-level customImage flag allow it. RemoveLanguageFile removes both
' the named file and the folder that holds it.
Imports Scripting
Partial Module mdlFileAccess

    ''' <summary>
    ''' Deletes the named file and then its entire containing folder, forcing removal of read-only
    ''' items; when the file is missing, nothing on disk is changed.
    ''' </summary>
    Public Function RemoveLanguageFile(ByVal FileLocation As String) As Boolean

        Dim fso As New Scripting.FileSystemObject
        Dim pFolder As String

        ' GetParentFolderName only splits the string, so it is safe to compute before the
        ' existence check; for example, C:\Q\Lang\fr.lng gives C:\Q\Lang.
        pFolder = fso.GetParentFolderName(FileLocation)

        If fso.FileExists(FileLocation) Then
            ' The file goes first, then DeleteFolder with force True removes the folder and
            ' anything else still inside it, so other files sharing that folder are deleted as
            ' well.
            fso.DeleteFile(FileLocation, True)
            fso.DeleteFolder(pFolder, True)
        Else
            ' A path to a missing file leaves its folder in place even when that folder exists.
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Writes one embedded background picture to disk under the file name taken from ResourceName;
    ''' the result is True only after a save completes, and False for an empty name, a skipped save
    ''' or a failed save.
    ''' </summary>
    Public Function TransferResourceFile(ByVal ResourceName As String) As Boolean
        Dim FSO As New Scripting.FileSystemObject

        ' A Nothing or empty name returns before any bitmap is loaded, so there is nothing to
        ' dispose on this path.
        If ResourceName = Nothing Then Exit Function
        If ResourceName = "" Then Exit Function

        ' Only the last path part is used for matching and for the saved name; for example,
        ' C:\Old\Pics\bkground12.gif becomes bkground12.gif, so the source folder has no effect.
        Dim bitmapName As String = FSO.GetFileName(ResourceName)


        ' A name that contains "bkground" but matches none of the cases below, such as
        ' "bkground99.gif", still reaches the save step, and the default picture set after them is
        ' written under that name.
        Dim IMAGE As Bitmap = Nothing


        ' Each test is a separate If with no Else, so every test runs; the names are distinct, so
        ' at most one of them assigns IMAGE and the order of the tests does not change the
        ' outcome.
        If bitmapName = "bkground1.gif" Then
            IMAGE = My.Resources.bkground1
        End If

        If bitmapName = "bkground10.gif" Then
            IMAGE = My.Resources.bkground10
        End If

        If bitmapName = "bkground11.gif" Then
            IMAGE = My.Resources.bkground11
        End If

        If bitmapName = "bkground12.gif" Then
            IMAGE = My.Resources.bkground12
        End If

        If bitmapName = "bkground13.gif" Then
            IMAGE = My.Resources.bkground13
        End If

        If bitmapName = "bkground14.gif" Then
            IMAGE = My.Resources.bkground14
        End If

        ' This and bkground20 are the only names in this first group matched with a .jpg
        ' extension, so bkground15.gif matches nothing and gets the default picture.
        If bitmapName = "bkground15.jpg" Then
            IMAGE = My.Resources.bkground15
        End If

        If bitmapName = "bkground16.gif" Then
            IMAGE = My.Resources.bkground16
        End If

        If bitmapName = "bkground17.gif" Then
            IMAGE = My.Resources.bkground17
        End If

        If bitmapName = "bkground18.gif" Then
            IMAGE = My.Resources.bkground18
        End If

        If bitmapName = "bkground19.gif" Then
            IMAGE = My.Resources.bkground19
        End If

        If bitmapName = "bkground2.gif" Then
            IMAGE = My.Resources.bkground2
        End If

        If bitmapName = "bkground20.jpg" Then
            IMAGE = My.Resources.bkground20
        End If

        If bitmapName = "bkground21.gif" Then
            IMAGE = My.Resources.bkground21
        End If

        If bitmapName = "bkground39.gif" Then
            IMAGE = My.Resources.bkground39
        End If

        If bitmapName = "bkground38.gif" Then
            IMAGE = My.Resources.bkground38
        End If

        If bitmapName = "bkground37.gif" Then
            IMAGE = My.Resources.bkground37
        End If

        If bitmapName = "bkground36.gif" Then
            IMAGE = My.Resources.bkground36
        End If

        If bitmapName = "bkground35.gif" Then
            IMAGE = My.Resources.bkground35
        End If

        If bitmapName = "bkground34.gif" Then
            IMAGE = My.Resources.bkground34
        End If

        If bitmapName = "bkground33.gif" Then
            IMAGE = My.Resources.bkground33
        End If

        If bitmapName = "bkground32.gif" Then
            IMAGE = My.Resources.bkground32
        End If

        If bitmapName = "bkground3.gif" Then
            IMAGE = My.Resources.bkground3
        End If

        If bitmapName = "bkground31.gif" Then
            IMAGE = My.Resources.bkground31
        End If

        If bitmapName = "bkground30.gif" Then
            IMAGE = My.Resources.bkground30
        End If

        If bitmapName = "bkground29.gif" Then
            IMAGE = My.Resources.bkground29
        End If

        If bitmapName = "bkground28.gif" Then
            IMAGE = My.Resources.bkground28
        End If

        If bitmapName = "bkground27.gif" Then
            IMAGE = My.Resources.bkground27
        End If

        If bitmapName = "bkground26.gif" Then
            IMAGE = My.Resources.bkground26
        End If

        If bitmapName = "bkground25.gif" Then
            IMAGE = My.Resources.bkground25
        End If

        If bitmapName = "bkground24.gif" Then
            IMAGE = My.Resources.bkground24
        End If

        If bitmapName = "bkground23.gif" Then
            IMAGE = My.Resources.bkground23
        End If

        If bitmapName = "bkground22.gif" Then
            IMAGE = My.Resources.bkground22
        End If

        If bitmapName = "bkground4.gif" Then
            IMAGE = My.Resources.bkground4
        End If

        If bitmapName = "bkground40.gif" Then
            IMAGE = My.Resources.bkground40
        End If

        If bitmapName = "bkground5.gif" Then
            IMAGE = My.Resources.bkground5
        End If

        If bitmapName = "bkground6.gif" Then
            IMAGE = My.Resources.bkground6
        End If

        If bitmapName = "bkground7.gif" Then
            IMAGE = My.Resources.bkground7
        End If

        If bitmapName = "bkground8.gif" Then
            IMAGE = My.Resources.bkground8
        End If

        If bitmapName = "bkground9.gif" Then
            IMAGE = My.Resources.bkground9


        End If

        ' This second group puts a zero after bkground; bkground01.gif and bkground1.gif are
        ' different names that load different resources, and here bkground015 and bkground020 are
        ' matched as .gif.
        If bitmapName = "bkground01.gif" Then
            IMAGE = My.Resources.bkground01
        End If

        If bitmapName = "bkground010.gif" Then
            IMAGE = My.Resources.bkground010
        End If

        If bitmapName = "bkground011.gif" Then
            IMAGE = My.Resources.bkground011
        End If

        If bitmapName = "bkground012.gif" Then
            IMAGE = My.Resources.bkground012
        End If

        If bitmapName = "bkground013.gif" Then
            IMAGE = My.Resources.bkground013
        End If

        If bitmapName = "bkground014.gif" Then
            IMAGE = My.Resources.bkground014
        End If

        If bitmapName = "bkground015.gif" Then
            IMAGE = My.Resources.bkground015
        End If

        If bitmapName = "bkground016.gif" Then
            IMAGE = My.Resources.bkground016
        End If

        If bitmapName = "bkground017.gif" Then
            IMAGE = My.Resources.bkground017
        End If

        If bitmapName = "bkground018.gif" Then
            IMAGE = My.Resources.bkground018
        End If

        If bitmapName = "bkground019.gif" Then
            IMAGE = My.Resources.bkground019
        End If

        If bitmapName = "bkground02.gif" Then
            IMAGE = My.Resources.bkground02
        End If

        If bitmapName = "bkground020.gif" Then
            IMAGE = My.Resources.bkground020
        End If

        If bitmapName = "bkground021.gif" Then
            IMAGE = My.Resources.bkground021
        End If

        If bitmapName = "bkground039.gif" Then
            IMAGE = My.Resources.bkground039
        End If

        If bitmapName = "bkground038.gif" Then
            IMAGE = My.Resources.bkground038
        End If

        If bitmapName = "bkground037.gif" Then
            IMAGE = My.Resources.bkground037
        End If

        If bitmapName = "bkground036.gif" Then
            IMAGE = My.Resources.bkground036
        End If

        If bitmapName = "bkground035.gif" Then
            IMAGE = My.Resources.bkground035
        End If

        If bitmapName = "bkground034.gif" Then
            IMAGE = My.Resources.bkground034
        End If

        If bitmapName = "bkground033.gif" Then
            IMAGE = My.Resources.bkground033
        End If

        If bitmapName = "bkground032.gif" Then
            IMAGE = My.Resources.bkground032
        End If

        If bitmapName = "bkground03.gif" Then
            IMAGE = My.Resources.bkground03
        End If

        If bitmapName = "bkground031.gif" Then
            IMAGE = My.Resources.bkground031
        End If

        If bitmapName = "bkground030.gif" Then
            IMAGE = My.Resources.bkground030
        End If

        If bitmapName = "bkground029.gif" Then
            IMAGE = My.Resources.bkground029
        End If

        If bitmapName = "bkground028.gif" Then
            IMAGE = My.Resources.bkground028
        End If

        If bitmapName = "bkground027.gif" Then
            IMAGE = My.Resources.bkground027
        End If

        If bitmapName = "bkground026.gif" Then
            IMAGE = My.Resources.bkground026
        End If

        If bitmapName = "bkground025.gif" Then
            IMAGE = My.Resources.bkground025
        End If

        If bitmapName = "bkground024.gif" Then
            IMAGE = My.Resources.bkground024
        End If

        If bitmapName = "bkground023.gif" Then
            IMAGE = My.Resources.bkground023
        End If

        If bitmapName = "bkground022.gif" Then
            IMAGE = My.Resources.bkground022
        End If

        If bitmapName = "bkground04.gif" Then
            IMAGE = My.Resources.bkground04
        End If

        If bitmapName = "bkground040.gif" Then
            IMAGE = My.Resources.bkground040
        End If

        If bitmapName = "bkground05.gif" Then
            IMAGE = My.Resources.bkground05
        End If

        If bitmapName = "bkground06.gif" Then
            IMAGE = My.Resources.bkground06
        End If

        If bitmapName = "bkground07.gif" Then
            IMAGE = My.Resources.bkground07
        End If

        If bitmapName = "bkground08.gif" Then
            IMAGE = My.Resources.bkground08
        End If

        If bitmapName = "bkground09.gif" Then
            IMAGE = My.Resources.bkground09
        End If

        ' The Save and Dispose below rely on IMAGE being set either by one of the tests above or
        ' by this fallback.
        If IMAGE Is Nothing Then IMAGE = My.Resources.bkground1

        'Built-in backgrounds are saved to disk unless a custom image is in use
        If Not (InStr(bitmapName, "bkground") = 0 Or customImage) AndAlso InStr(bitmapName, "bkgroundx") = 0 Then
            ' The save runs only when the name contains "bkground", customImage is False and the
            ' name does not contain "bkgroundx". Any save error, such as a missing Images folder,
            ' is swallowed, no file is written and the function returns False.
            Try
                ' The target is UserProjectsFolder plus Resources\Images plus the bare file name,
                ' passed through ImagePath before saving; the one-argument Save takes its encoding
                ' from the bitmap, not from the .gif or .jpg in the name.
                IMAGE.Save(ImagePath(UserProjectsFolder & "\Resources\Images\" & bitmapName))
                ' Assigning to the function name sets the return value without leaving; if Save
                ' throws, this line is skipped and the result stays False.
                TransferResourceFile = True
            Catch
            End Try
        End If
        ' Runs on every path that got past the name checks, whether the save was skipped, failed
        ' or succeeded, so the bitmap is released before returning.
        IMAGE.Dispose()

    End Function
End Module
