' Keeps the files the quiz editor uses under UserProjectsFolder up to date. It replaces the
' Templates folder with fresh copies from the program's QuizResources, writes the embedded sound
' resources out as .wav files, and loads images from a copy held in memory so the image file on
' disk is not held open. It also reads the command registered for http links to get a browser
' executable path, and writes text to a temporary XML file. Every path is built from
' UserProjectsFolder, so that must be set before any of these run, and GetImageFromFile needs
' missing.gif in Resources\Images as its fallback. GetImageFromFile runs IsFileOpen before
' reading, and IsFileOpen shows the user a message when that check fails.
Imports System.IO
Imports System.Xml

Partial Module mdlFileAccess

    ''' <summary>
    ''' Deletes and recreates the user's Templates folder, then copies every file from the program's
    ''' QuizResources\Templates into it. The result is always True, and any failure is thrown to the
    ''' caller rather than reported. Only files at the top level are copied, because
    ''' Directory.GetFiles without a search option does not list subfolders.
    ''' </summary>
    Public Function UpdateTemplates() As Boolean
        Dim fso As New Scripting.FileSystemObject
        Dim sFile As String
        Dim sArr() As String = System.IO.Directory.GetFiles(Application.StartupPath & "\QuizResources")
        ' DeleteFolder with force True also removes read-only files, so anything the user changed
        ' or added in Templates is gone after each update.
        If fso.FolderExists(UserProjectsFolder & "\Templates") = True Then
            fso.DeleteFolder(UserProjectsFolder & "\Templates", True)
        End If
        fso.CreateFolder(UserProjectsFolder & "\Templates")
        For Each sFile In System.IO.Directory.GetFiles(Application.StartupPath & "\QuizResources\Templates")
            Dim fi1 As IO.FileInfo = New IO.FileInfo(sFile)
            ' Clears the read-only bit on the source file in the program's own folder, so the copy
            ' made next is not read-only either and the next update can delete or overwrite it.
            fi1.Attributes = fi1.Attributes And Not IO.FileAttributes.ReadOnly
            fso.CopyFile(sFile, UserProjectsFolder & "\Templates\" & fso.GetFileName(sFile), True)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Reads the default value of HKEY_CLASSES_ROOT\http\shell\open\command and stores the
    ''' executable path from it in the module-level DefaultBrowser. If anything fails, for example
    ''' the key is absent so OpenSubKey returns Nothing and GetValue throws, the exception is
    ''' swallowed and DefaultBrowser keeps whatever value it had.
    ''' </summary>
    Public Function FindDefaultBrowser() As Boolean
        Try
            Dim sPath As String
            sPath = LCase(My.Computer.Registry.ClassesRoot.OpenSubKey _
                ("http\shell\open\command", False).GetValue(Nothing))
            ' Keeps the text up to and including the last ".exe", then strips the quotes. For
            ' example, "\"c:\program files\app\app.exe\" -url \"%1\"" has ".exe" starting at
            ' position 27; 27 + 3 = 30 characters gives "\"c:\program files\app\app.exe", and
            ' removing quotes gives "c:\program files\app\app.exe". If there is no ".exe",
            ' InStrRev returns 0 and only the first three characters are kept.
            sPath = Replace(Left(sPath, InStrRev(sPath, ".exe") + 3), """", "")
            DefaultBrowser = sPath

        Catch
        End Try
    End Function

    ''' <summary>
    ''' Returns the placeholder missing.gif when the file does not exist, or when IsFileOpen returns
    ''' False (the user has then already seen a message). Otherwise it reads the whole file into a
    ''' byte array, closes the file and decodes the image from a MemoryStream. Because of this, the
    ''' file is not locked while the returned Image is in use and can be overwritten or deleted.
    ''' </summary>
    Public Function GetImageFromFile(ByVal sFile As String) As Image
        If My.Computer.FileSystem.FileExists(sFile) = False Then
            sFile = UserProjectsFolder & "\Resources\Images\missing.gif"
            ' The placeholder goes through Image.FromFile, which keeps missing.gif locked for as
            ' long as the returned Image lives.
            Return Image.FromFile(ImagePath(UserProjectsFolder & "\Resources\Images\missing.gif"))
        End If

        ' IsFileOpen returns True only if the file could be opened with no sharing, so False here
        ' means another handle held it or the open failed for another reason.
        If IsFileOpen(sFile) = False Then
            sFile = UserProjectsFolder & "\Resources\Images\missing.gif"
            Return Image.FromFile(ImagePath(UserProjectsFolder & "\Resources\Images\missing.gif"))
        End If
        Dim fs As New FileStream(sFile, FileMode.Open, FileAccess.Read)
        ' The upper bound is the length minus one, which gives exactly one slot per byte. An empty
        ' file gives an empty array, and Image.FromStream then throws. A file of 2 GB or more
        ' makes Convert.ToInt32 throw OverflowException.
        Dim arrBytes(Convert.ToInt32(fs.Length) - 1) As Byte
        fs.Read(arrBytes, 0, Convert.ToInt32(fs.Length))
        fs.Close()
        fs.Dispose()

        ' The MemoryStream is not closed, because GDI+ needs the stream it decoded from to stay
        ' open for the lifetime of the Image.
        Dim stream As MemoryStream = New MemoryStream(arrBytes)
        Return Image.FromStream(stream)
    End Function

    ''' <summary>
    ''' GDI+ opens and saves an image on the path exactly as given, so the path gets the separators
    ''' of the system the program runs on.
    ''' </summary>
    Private Function ImagePath(ByVal FilePath As String) As String
        ' On Windows the separator is already "\" and the path comes back unchanged. Where the
        ' separator is "/", "C:\a\b.gif" becomes "C:/a/b.gif".
        Return FilePath.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Writes Text to temp.xml in UserProjectsFolder and returns the full path. Every call uses the
    ''' same name, so each call replaces the previous content. WriteLine adds a line break after
    ''' Text, and the default StreamWriter encoding is UTF-8.
    ''' </summary>
    Public Function SaveXMLTempFile(ByVal Text As String) As String
        Dim sFile As String = UserProjectsFolder & "\temp.xml"
        Dim sw As StreamWriter = New StreamWriter(sFile)
        sw.WriteLine(Text)
        sw.Close()
        Return sFile
    End Function

    ''' <summary>
    ''' Tries to open the file for reading with FileShare.None and closes it at once. True means no
    ''' other handle held the file at that moment. On failure the user is shown a message and the
    ''' result is False. An IOException, such as a sharing violation, gets a localized explanation
    ''' followed by the exception text. Any other exception, such as UnauthorizedAccessException,
    ''' which is not an IOException, gets a generic message.
    ''' </summary>
    Public Function IsFileOpen(ByVal fileIdent As String) As Boolean
        Try
            Dim stream As FileStream = File.Open(fileIdent, FileMode.Open, FileAccess.Read, FileShare.None)
            stream.Close()
            stream.Dispose()
            Return True
        Catch ex As IO.IOException
            Dim message As String = ""
            Dim title As String = ""
            ' The comparison is exact and case-sensitive, so only "de" selects German; "DE", an
            ' empty value or any other language gets the English text.
            If (LangChoiceInterface = "de") Then
                message = "Es ist im Moment nicht möglich das Bild zu importieren. " & ControlChars.CrLf & _
                    "Bitte prüfen Sie ob die vorhandene Datei schon geöffnet" & ControlChars.CrLf & _
                    "oder mit Schreibschutz gespeichert ist." & ControlChars.CrLf & _
                    "Sie können auch versuchen das vorhandene Bild zuerst zu löschen und dann den Vorgang wiederholen." & ControlChars.CrLf & ControlChars.CrLf & _
                     "Die Fehlermeldung lautet:"
                title = "Fehler bei Eröffnung des Bildes"

            Else
                message = "There was an error while copying the image file to your resource image folder. " & ControlChars.CrLf & _
                    "Please verify that the existing image is not opened by any other programs" & ControlChars.CrLf & _
                    "and that the read only attribute is not set." & ControlChars.CrLf & _
                    "Alternatively you can delete the existing file manually and then try again" & ControlChars.CrLf & _
                    "to include your new image." & ControlChars.CrLf & ControlChars.CrLf & _
                     "The error description is:"
                title = "Error opening image file"

            End If
            ' ex.Message is appended after the localized text, which ends with "The error
            ' description is:" or its German equivalent.
            MsgBox(message & ControlChars.CrLf & ex.Message, Title:=title)
            Return False

        Catch ex As Exception
            MessageBox.Show("Unknown error occured" & Environment.NewLine & ex.Message)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Writes each embedded sound resource to a .wav file in Resources\Sounds, creating or
    ''' truncating it with FileMode.Create. Each resource has its own Try with an empty Catch, so a
    ''' failure skips that sound silently and the rest still run. For example, if the Sounds folder
    ''' does not exist, FileStream throws DirectoryNotFoundException for every file, because it does
    ''' not create folders, and nothing is written. The function has no declared return type, so it
    ''' returns Object, and the value is always True.
    ''' </summary>
    Public Function MySoundFiles()
        Dim b() As Byte
        ' This first access to the resource is outside any Try, so an error fetching cuckoo here
        ' reaches the caller instead of being skipped.
        Dim resStream As System.IO.Stream = My.Resources.cuckoo
        Try
            resStream = My.Resources.cuckoo
            ' The buffer is sized to the stream length exactly. A CInt overflow on a huge resource
            ' is caught by the empty Catch, like any other error.
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\cuckoo.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try

            resStream = My.Resources.bonus
            ' ReDim without Preserve throws away the previous sound's bytes and allocates a fresh
            ' buffer of this resource's size.
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            ' Each Dim fs is scoped to its own Try block, so the same name can be declared again
            ' in every block without a clash.
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\bonus.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.camera
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            ' Only the variable name differs here; the read and write steps are the same as in the
            ' other blocks.
            Dim fs1 As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\camera.wav", IO.FileMode.Create)
            fs1.Write(b, 0, b.Length)
            fs1.Close()
            fs1.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.car
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\car.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.cash
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\cash.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.cavalry
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\cavalry.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.chimes
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\chimes.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.creak
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\creak.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.ding
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\ding.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.doorbell
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\doorbell.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.drive
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\drive.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.doorbell
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\doorbell.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.drum
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\drum.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            ' The resource property is _end, but the file is written as end.wav.
            resStream = My.Resources._end
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\end.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.evilaff
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\evilaff.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.explode
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\explode.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.glass
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\glass.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.gong
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\gong.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.good
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\good.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.gun
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\gun.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.kiss
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\kiss.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.luja
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\luja.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.magun
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\magun.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.moo
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\moo.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.no
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\no.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.phone
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\phone.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.ringout
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\ringout.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.scream
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\scream.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.sheep
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\sheep.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.snore
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\snore.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            ' The output file name is always the resource property name plus ".wav", so tt becomes
            ' tt.wav; code that looks sounds up by name has to use these exact names.
            resStream = My.Resources.tt
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\tt.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.whoosh
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\whoosh.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.wow
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\wow.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try

            ' The last block works like the others; a failure here is also swallowed and does not
            ' change the result.
            resStream = My.Resources.zish
            ReDim b(CInt(resStream.Length) - 1)
            resStream.Read(b, 0, CInt(resStream.Length))
            Dim fs As New System.IO.FileStream(UserProjectsFolder & "\Resources\Sounds\zish.wav", IO.FileMode.Create)
            fs.Write(b, 0, b.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try

        ' Returned even when every write failed, so callers cannot tell from the result whether
        ' any sound file was written.
        Return True
    End Function

End Module
