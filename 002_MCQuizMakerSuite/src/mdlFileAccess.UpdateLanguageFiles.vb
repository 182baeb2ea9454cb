Option Explicit On
Imports System.IO
Imports Files = Microsoft.VisualBasic.FileIO.FileSystem
Imports Scripting.FileSystemObjectClass

Partial Module mdlFileAccess

    ''' <summary>
    ''' Rebuilds the Tornenor tree under CommonApplicationFolder from the embedded resources,
    ''' replacing whatever was there. On Windows versions before Vista it then does the same for
    ''' QuizResources under the startup path. If the folders cannot be made, it shows a message and
    ''' ends the whole process. Every path out returns False, so the result carries no success
    ''' signal.
    ''' </summary>
    Public Function UpdateLanguageFiles() As Boolean

        ' The Scripting runtime's FileSystemObject does the existence checks, the forced deletes
        ' and the first attempt at each folder tree. The fallbacks switch to
        ' My.Computer.FileSystem because that API treats missing parents and existing folders
        ' differently.
        Dim mFs1 As New Scripting.FileSystemObject
        ' The QuizResources folder under the startup path must already exist at this point.
        ' GetFiles throws if it does not, and nothing in this method catches that.
        Dim mFiles = IO.Directory.GetFiles(Application.StartupPath & "\QuizResources")
        ' One buffer serves every copy below. Each ReDim without Preserve throws away the previous
        ' contents and sizes the array to the resource about to be written, so no bytes from an
        ' earlier file carry over into a later one.
        Dim bytes() As Byte

        'Vista Path and Rights
        If mFs1.FolderExists(CommonApplicationFolder & "\Tornenor") Then mFs1.DeleteFolder(CommonApplicationFolder & "\Tornenor", True)
        ' The property is fetched here outside any Try. Every copy block then reassigns the
        ' variable before reading from it, so this first value is never read.
        Dim resStream As System.IO.Stream = My.Resources.cuckoo
        'create the language files
        Try
            ' Make sure the appropriate Language Folders exist
            If mFs1.FolderExists(CommonApplicationFolder & "\Tornenor") Then GoTo Finish
            ' FileSystemObject.CreateFolder does not create missing parents and fails on a folder
            ' that already exists, so the parent must come before each child. The first failure
            ' drops to the fallback below.
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language")
            ' One folder per language code. The copies below fill en and de with QResource.xml and
            ' Resource.xml, and each of the other eight with QResource.xml alone. Adding a
            ' language therefore means a folder line in each of the four tree-building lists and a
            ' copy block in each branch.
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\en")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\bg")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\de")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\el")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\es")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\nl")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\pt")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\cs")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\tr")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\language\fr")
            mFs1.CreateFolder(CommonApplicationFolder & "\Tornenor\List")
        Catch
            ' Worked case: if CreateFolder for language\de throws, then Tornenor, language, en and
            ' bg already exist. The check below finds no List, the CreateDirectory calls pass over
            ' those four folders and make de through List, and the copies then run as usual.
            Try
                ' If the first attempt made the whole tree, down to List, this fallback creates
                ' nothing and skips every copy into the common folder.
                If My.Computer.FileSystem.DirectoryExists(CommonApplicationFolder & "\Tornenor\List") Then GoTo Finish
                ' CreateDirectory creates missing parents and does not fail on existing folders.
                ' That lets it finish a tree the first attempt left half made.
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor")
                ' CreateDirectory would also make Tornenor and language for any child path, so the
                ' children do not depend on these parent lines succeeding first.
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\en")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\bg")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\de")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\el")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\es")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\nl")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\pt")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\cs")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\tr")
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\language\fr")
                ' If any CreateDirectory throws, for example on denied access, control goes to the
                ' Catch below, which ends the process. Folders made before the failure stay in
                ' place.
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\List")
            Catch
                ' End stops the process at once, so no caller sees a return value in this case.
                MsgBox("There has been a serious problem creating the language files required by the Quiz Maker. Please check that you have the necessary user rights to run the program. You are recommended to contact support@quizhelpdesk.example if the problem persists", MsgBoxStyle.Critical)
                End
            End Try
        End Try
        ' Every copy block follows one pattern and sits in its own Try with an empty Catch. A
        ' failing resource or file leaves that one file missing or incomplete, the method moves on
        ' to the next block, and nothing about it reaches the caller.
        Try
            resStream = My.Resources.QResourceen
            ' ReDim takes an upper bound, not a count, so Length - 1 gives an array that holds the
            ' stream's bytes exactly, and writing bytes.Length puts just those bytes in the file.
            ReDim bytes(resStream.Length - 1)
            ' Length is a Long, and CInt overflows for streams over 2,147,483,647 bytes. Read may
            ' also return fewer bytes than asked, and the count it returns is not checked.
            resStream.Read(bytes, 0, CInt(resStream.Length))
            ' FileMode.Create truncates an existing file, so each start replaces the file's whole
            ' content.
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\en\QResource.xml", FileMode.Create)
            ' Write sends bytes.Length bytes. For a 1,000-byte resource, ReDim bytes(999) gave
            ' 1,000 elements, so indexes 0 to 999 all go to disk and no extra zero byte is
            ' appended.
            fs.Write(bytes, 0, bytes.Length)
            ' Close flushes the FileStream's buffer and releases the handle before the next block
            ' opens another file, so the Dispose that follows has nothing left to release.
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        ' en and de are the only languages that also get Resource.xml, from the Resourceen and
        ' Resourcede properties.
        Try
            resStream = My.Resources.Resourceen
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\en\Resource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try

        ' The German pair is written the same way into the de folder. The path must name a folder
        ' created above, or the FileStream constructor throws and the empty Catch drops the file
        ' without a message.
        Try
            resStream = My.Resources.QResourcede
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\de\QResource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.Resourcede
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\de\Resource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try


        ' From bg onward each language gets only QResource.xml, taken from the property whose name
        ' ends in that language code.
        Try
            resStream = My.Resources.QResourcebg
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\bg\QResource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try


        Try
            resStream = My.Resources.QResourceel
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\el\QResource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            resStream = My.Resources.QResourcees
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\es\QResource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try


        Try
            resStream = My.Resources.QResourcenl
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\nl\QResource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try


        Try
            resStream = My.Resources.QResourcept
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\pt\QResource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try


        Try
            resStream = My.Resources.QResourcecs
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\cs\QResource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try


        Try
            resStream = My.Resources.QResourcetr
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\tr\QResource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try


        ' fr is the last language block. Nothing afterwards checks whether all ten QResource.xml
        ' files were written.
        Try
            resStream = My.Resources.QResourcefr
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\language\fr\QResource.xml", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try

        ' Make sure we have the other Resource file and the CorrectAnswer collection Lists
        Try
            ' The three List files go to the List folder and use the .mc extension, not .xml.
            resStream = My.Resources.CorrectAnswer
            ' The .mc files are copied byte for byte like the .xml ones, so whatever encoding the
            ' resource holds is exactly what lands on disk.
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\List\CorrectAnswer.mc", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            ' The property is QuizTypeNames1, but the file is written as QuizTypeNames.mc. The
            ' name on disk comes from this path string, not from the resource name.
            resStream = My.Resources.QuizTypeNames1
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\List\QuizTypeNames.mc", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try
        Try
            ' Reserve2 is written under its own name as Reserve2.mc, the third of the List files.
            resStream = My.Resources.Reserve2
            ReDim bytes(resStream.Length - 1)
            resStream.Read(bytes, 0, CInt(resStream.Length))
            Dim fs As New FileStream(CommonApplicationFolder & "\Tornenor\List\Reserve2.mc", FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
            fs.Close()
            fs.Dispose()
        Catch
        End Try

' Reached after the copies, or by a jump straight from the existence checks above. So the
' program-folder step runs even when the common-folder copies were skipped.
Finish:
        ' A major version below 6 means a release before Vista.
        If System.Environment.OSVersion.Version.Major < 6 Then
            ' We are in XP or Windows Server 2003
            If mFs1.FolderExists(Application.StartupPath & "\QuizResources") Then mFs1.DeleteFolder(Application.StartupPath & "\QuizResources", True)

            ' The delete just above removes all of QuizResources, including the Templates
            ' subfolder that UpdateTemplates copies from and the folder this method's first line
            ' lists. This block rebuilds only language and List.
            Try

                ' Make sure the appropriate Language Folders exist
                If mFs1.FolderExists(Application.StartupPath & "\QuizResources\language\") Then
                    ' Returning here skips every copy into QuizResources and gives the default
                    ' False. The common-folder checks instead jump to Finish, and so still reach
                    ' this block.
                    Exit Function
                End If
                ' The guard avoids CreateFolder's error on an existing folder. The children below
                ' have no guard, so any existing child sends control to the fallback.
                If Not mFs1.FolderExists(Application.StartupPath & "\QuizResources") Then mFs1.CreateFolder(Application.StartupPath & "\QuizResources")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\en")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\bg")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\de")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\el")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\es")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\nl")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\pt")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\cs")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\tr")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\language\fr")
                mFs1.CreateFolder(Application.StartupPath & "\QuizResources\List")
            Catch
                ' Unlike the common-folder fallback, this one tests language rather than List.
                ' When the first attempt got as far as creating language before throwing, the
                ' check succeeds and the method returns without copying anything into
                ' QuizResources.
                Try
                    ' Same rule as in the common folder: CreateDirectory fills in a partly built
                    ' tree without failing on folders already present.
                    If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\QuizResources\language") Then
                        Exit Function
                    End If
                    ' The guard mirrors the first attempt. CreateDirectory succeeds on an existing
                    ' folder anyway, so the outcome is the same with or without it.
                    If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\QuizResources") Then My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\en")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\bg")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\de")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\el")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\es")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\nl")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\pt")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\cs")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\tr")
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\language\fr")
                    ' If this line or any line above it throws, the message below ends the process
                    ' and leaves whatever part of QuizResources was already created.
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\List")
                Catch
                    ' As above, End stops the process after the message.
                    MsgBox("There has been a serious problem creating the language files required by the Quiz Maker. Please check that you have the necessary user rights to run the program. You are recommended to contact support@quizhelpdesk.example if the problem persists", MsgBoxStyle.Critical)
                    End
                End Try
            End Try

            'create the language files
            Try
                ' The pre-Vista tree is filled from the same resource properties as the common
                ' tree, file for file. After a run in which every copy succeeds, both places hold
                ' identical bytes.
                resStream = My.Resources.QResourceen
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\en\QResource.xml", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.Resourceen
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\en\Resource.xml", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try

            Try
                resStream = My.Resources.QResourcede
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\de\QResource.xml", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.Resourcede
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\de\Resource.xml", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try


            ' As in the common tree, bg and the languages after it receive only QResource.xml
            ' here.
            Try
                resStream = My.Resources.QResourcebg
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\bg\QResource.xml", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try


            Try
                resStream = My.Resources.QResourceel
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\el\QResource.xml", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try


            Try
                resStream = My.Resources.QResourcees
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\es\QResource.xml", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try


            Try
                resStream = My.Resources.QResourcenl
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\nl\QResource.xml", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try


            Try
                resStream = My.Resources.QResourcept
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\pt\QResource.xml", FileMode.Create)

                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try


            Try
                resStream = My.Resources.QResourcecs
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\cs\QResource.xml", FileMode.Create)

                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try


            Try
                resStream = My.Resources.QResourcetr
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\tr\QResource.xml", FileMode.Create)

                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try


            Try
                resStream = My.Resources.QResourcefr
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\language\fr\QResource.xml", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try
            ' The List files here mirror those in the common tree: the same three resources under
            ' the same .mc names.
            Try
                resStream = My.Resources.CorrectAnswer
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\List\CorrectAnswer.mc", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.QuizTypeNames1
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\List\QuizTypeNames.mc", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try
            ' After this last block, control leaves the If and reaches the final Return, the same
            ' as on systems where the OSVersion check skipped this whole branch.
            Try
                resStream = My.Resources.Reserve2
                ReDim bytes(resStream.Length - 1)
                resStream.Read(bytes, 0, CInt(resStream.Length))
                Dim fs As New FileStream(Application.StartupPath & "\QuizResources\List\Reserve2.mc", FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
                fs.Close()
                fs.Dispose()
            Catch
            End Try

        End If
        ' Exit Function also returns the default False, so this function never returns True.
        Return False
    End Function

End Module
