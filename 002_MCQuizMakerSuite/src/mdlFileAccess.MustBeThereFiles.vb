' Prepares the per-user and shared folders the quiz program needs at startup. It offers once to
' move quizzes from two older folder locations, and it keeps a spare copy of the quiz database. It
' then writes any missing embedded images, sounds, the HTML template and the sample flags quiz to
' disk from My.Resources. On first creation of the language folders it extracts the language XML
' and list files into them, and on older Windows versions it extracts them again beside the
' executable. Registry values under the Version key record which one-time steps have already run.
Imports System.IO
Imports Scripting
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Security.AccessControl
Partial Module mdlFileAccess


#Region "Check Important Files"
    ''' <summary>
    ''' Runs every step in a fixed order: quiz folder migration, database reserve copy, save-folder
    ''' setting, images, sounds, template, flags quiz, icon, then the shared language files and the
    ''' startup-folder language files. Later steps assume UserProjectsFolder already exists, because
    ''' only its Resources subfolders are created here. Most failures are swallowed by empty Catch
    ''' blocks so that startup can continue. The exception is a failure to create the language
    ''' folders, which ends the process. The function never assigns its own result.
    ''' </summary>
    Function mustBeThereFiles() As Boolean
        ' The FileSystemObject from the Scripting library is used only for the first attempt at
        ' creating the language folder trees. When that attempt fails, the code falls back to
        ' My.Computer.FileSystem.
        Dim FSO As New FileSystemObject
        Dim ufolder As Object
        ' This is the first of two older quiz locations that are checked for migration. The prompt
        ' appears only when this folder still exists.
        If My.Computer.FileSystem.DirectoryExists(CommonFilesFolder & "\Multiple Choice Quiz Maker\My Quizzes") Then
            ' Registry.GetValue returns the "xxx" default when the Upgraded value is missing, and
            ' returns Nothing when the whole key is missing. Both cases lead to the prompt below.
            ufolder = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version", "Upgraded", "xxx")
            ' Nothing and the empty string are both turned into "xxx". This leaves the late-bound
            ' Object comparison with "yes" below only a real string to test.
            If ufolder = Nothing Then
                ufolder = "xxx"
            End If
            If ufolder = "" Then
                ufolder = "xxx"
            End If
            ' "yes" means that a migration has already been accepted. The empty Then branch skips
            ' the prompt, and any other value falls through to the Else branch.
            If ufolder = "yes" Then
            Else
                ' This repeats the test made in the outer If, so in practice it is always true
                ' here.
                If My.Computer.FileSystem.DirectoryExists(CommonFilesFolder & "\Multiple Choice Quiz Maker\My Quizzes") Then
                    Try
                        ' A new dialog is shown modally. The answer is read from FeedBack only
                        ' after ShowDialog returns, and True starts the copy.
                        Dim fd As New BigMessageForm
                        With fd
                            .Label1.Text = "IMPORTANT" & ControlChars.CrLf & "Please note that With this version Of the MC Quiz Maker, the location Of your 'My Quizzes' folder has been changed." & ControlChars.CrLf & "Would you like to automatically transfer the contents of your old 'My Quizzes' folder to this new location?"
                            .CheckBox1.Visible = True
                            .ShowDialog()
                        End With
                        If FeedBack = True Then
                            ' The whole old folder tree is copied into UserProjectsFolder. Because
                            ' the copy comes before the registry write, a copy that throws leaves
                            ' Upgraded unset.
                            RecursiveDirectoryCopy(CommonFilesFolder & "\Multiple Choice Quiz Maker\My Quizzes", UserProjectsFolder, True, False)
                            ' FeedBack is reset so that the second migration block below does not
                            ' see a leftover True.
                            FeedBack = False
                            My.Settings.NoProjectsTransfer = True
                            My.Settings.Save()
                            ' Writing "yes" here also silences the second block in the same run,
                            ' because it reads the same Upgraded value. For example, if the user
                            ' accepts the first prompt, the second location's check at the next
                            ' block finds "yes" and no second dialog appears.
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version", "Upgraded", "yes")
                        End If
                    Catch
                        ' If the dialog or the copy fails, Upgraded is never written, so the
                        ' prompt is offered again at the next start.
                        FeedBack = False
                    End Try
                End If
            End If
        End If
        ' This is the second older location, under CommonApplicationFolder. It follows the same
        ' prompt-copy-mark sequence as the block above.
        If My.Computer.FileSystem.DirectoryExists(CommonApplicationFolder & "\My Quizzes") Then
            Dim upfolder As Object
            ' The value is read again instead of reused, so a "yes" written by the first block
            ' during this run is seen here.
            upfolder = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version", "Upgraded", "xxx")
            If upfolder = Nothing Then
                upfolder = "xxx"
            End If
            If upfolder = "" Then
                upfolder = "xxx"
            End If
            If upfolder = "yes" Then
            Else
                If My.Computer.FileSystem.DirectoryExists(CommonApplicationFolder & "\My Quizzes") Then
                    Try
                        Dim fd As New BigMessageForm
                        With fd
                            .Label1.Text = "IMPORTANT" & ControlChars.CrLf & "Please note that With this version Of the MC Quiz Maker, the location Of your 'My Quizzes' folder has been changed." & ControlChars.CrLf & "Would you like to automatically transfer the contents of your old 'My Quizzes' folder to this new location?"
                            .CheckBox1.Visible = True
                            .ShowDialog()
                        End With
                        If FeedBack = True Then
                            RecursiveDirectoryCopy(CommonApplicationFolder & "\My Quizzes", UserProjectsFolder, True, False)
                            FeedBack = False
                            My.Settings.NoProjectsTransfer = True
                            My.Settings.Save()
                            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version", "Upgraded", "yes")
                        End If
                    Catch
                        FeedBack = False
                    End Try
                End If
            End If
        End If
        ' These two buffers are reused by every resource-to-file extraction below, and each
        ' extraction resizes bytes for its own resource.
        Dim bytes() As Byte, Strm As Stream
        ' A reserve copy of mc.mdb is made only when three things hold: the Database folder
        ' exists, mcReserve.mdb is absent, and mc.mdb is present. Once made, the reserve is never
        ' refreshed by this code. A failed copy is ignored and is tried again at the next start.
        If My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources\Database") Then
            If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Database\mcReserve.mdb") Then
                If My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Database\mc.mdb") Then
                    Try
                        My.Computer.FileSystem.CopyFile(UserProjectsFolder & "\Resources\Database\mc.mdb", UserProjectsFolder & "\Resources\Database\mcReserve.mdb", True)
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If

        ' The UserProjects registry value takes priority for SaveToFolder. UserProjectsFolder is
        ' used only when that value is missing. If the whole key is missing, GetValue returns
        ' Nothing instead.
        My.Settings.SaveToFolder = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version", "UserProjects", UserProjectsFolder)
        My.Settings.Save()
        ' The Images folder must exist before any Image.Save call below. CreateDirectory also
        ' creates any missing parent folders.
        If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources\Images") Then
            My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Resources\Images")
        End If

        ' Each image is written only when its file is absent, so files already on disk, including
        ' edited ones, are kept. Unlike most other steps, these saves have no Try, so an error
        ' here propagates to the caller. Every path goes through ImagePath before it is saved.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\correct.gif") Then
            My.Resources.correct.Save(ImagePath(UserProjectsFolder & "\Resources\Images\correct.gif"))
        End If

        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\incorrect.gif") Then
            My.Resources.incorrect.Save(ImagePath(UserProjectsFolder & "\Resources\Images\incorrect.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\arrow1.gif") Then
            My.Resources.arrow1.Save(ImagePath(UserProjectsFolder & "\Resources\Images\arrow1.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\answer.gif") Then
            My.Resources.answer.Save(ImagePath(UserProjectsFolder & "\Resources\Images\answer.gif"))
        End If

        ' The same pattern continues for the remaining GIF images. Each file name matches a
        ' My.Resources property of the same name.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\f.gif") Then
            My.Resources.f.Save(ImagePath(UserProjectsFolder & "\Resources\Images\f.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\info.gif") Then
            My.Resources.info.Save(ImagePath(UserProjectsFolder & "\Resources\Images\info.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\missing.gif") Then
            My.Resources.missing.Save(ImagePath(UserProjectsFolder & "\Resources\Images\missing.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\scroller_up.gif") Then
            My.Resources.scroller_up.Save(ImagePath(UserProjectsFolder & "\Resources\Images\scroller_up.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\scroller_up_button.gif") Then
            My.Resources.scroller_up_button.Save(ImagePath(UserProjectsFolder & "\Resources\Images\scroller_up_button.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\scroller_down.gif") Then
            My.Resources.scroller_down.Save(ImagePath(UserProjectsFolder & "\Resources\Images\scroller_down.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\scroller_down_button.gif") Then
            My.Resources.scroller_down_button.Save(ImagePath(UserProjectsFolder & "\Resources\Images\scroller_down_button.gif"))
        End If

        ' This run of country flag images is written the same way, skipping any file that already
        ' exists.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\malta.gif") Then
            My.Resources.malta.Save(ImagePath(UserProjectsFolder & "\Resources\Images\malta.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\mexico.gif") Then
            My.Resources.mexico.Save(ImagePath(UserProjectsFolder & "\Resources\Images\mexico.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\monaco.gif") Then
            My.Resources.monaco.Save(ImagePath(UserProjectsFolder & "\Resources\Images\monaco.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\nepal.gif") Then
            My.Resources.nepal.Save(ImagePath(UserProjectsFolder & "\Resources\Images\nepal.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\newzeal.gif") Then
            My.Resources.newzeal.Save(ImagePath(UserProjectsFolder & "\Resources\Images\newzeal.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\norway.gif") Then
            My.Resources.norway.Save(ImagePath(UserProjectsFolder & "\Resources\Images\norway.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\portugal.gif") Then
            My.Resources.portugal.Save(ImagePath(UserProjectsFolder & "\Resources\Images\portugal.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\russia.gif") Then
            My.Resources.russia.Save(ImagePath(UserProjectsFolder & "\Resources\Images\russia.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\safrica.gif") Then
            My.Resources.safrica.Save(ImagePath(UserProjectsFolder & "\Resources\Images\safrica.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\seychell.gif") Then
            My.Resources.seychell.Save(ImagePath(UserProjectsFolder & "\Resources\Images\seychell.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\tunisia.gif") Then
            My.Resources.tunisia.Save(ImagePath(UserProjectsFolder & "\Resources\Images\tunisia.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\un.gif") Then
            My.Resources.un.Save(ImagePath(UserProjectsFolder & "\Resources\Images\un.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\vatican.gif") Then
            My.Resources.vatican.Save(ImagePath(UserProjectsFolder & "\Resources\Images\vatican.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\vietnam.gif") Then
            My.Resources.vietnam.Save(ImagePath(UserProjectsFolder & "\Resources\Images\vietnam.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\zimbabwe.gif") Then
            My.Resources.zimbabwe.Save(ImagePath(UserProjectsFolder & "\Resources\Images\zimbabwe.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\img6.gif") Then
            My.Resources.img6.Save(ImagePath(UserProjectsFolder & "\Resources\Images\img6.gif"))
        End If
        ' VB identifiers cannot begin with a digit, so the resource for 1a.gif is exposed as _1a.
        ' The same applies to 2a and 3a below.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\1a.gif") Then
            My.Resources._1a.Save(ImagePath(UserProjectsFolder & "\Resources\Images\1a.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\2a.gif") Then
            My.Resources._2a.Save(ImagePath(UserProjectsFolder & "\Resources\Images\2a.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\3a.gif") Then
            My.Resources._3a.Save(ImagePath(UserProjectsFolder & "\Resources\Images\3a.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\bulb.gif") Then
            My.Resources.bulb.Save(ImagePath(UserProjectsFolder & "\Resources\Images\bulb.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\money2.gif") Then
            My.Resources.money2.Save(ImagePath(UserProjectsFolder & "\Resources\Images\money2.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\p1.gif") Then
            My.Resources.p1.Save(ImagePath(UserProjectsFolder & "\Resources\Images\p1.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\p2.gif") Then
            My.Resources.p2.Save(ImagePath(UserProjectsFolder & "\Resources\Images\p2.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\p3.gif") Then
            My.Resources.p3.Save(ImagePath(UserProjectsFolder & "\Resources\Images\p3.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\p4.gif") Then
            My.Resources.p4.Save(ImagePath(UserProjectsFolder & "\Resources\Images\p4.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\p5.gif") Then
            My.Resources.p5.Save(ImagePath(UserProjectsFolder & "\Resources\Images\p5.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\play1.gif") Then
            My.Resources.play1.Save(ImagePath(UserProjectsFolder & "\Resources\Images\play1.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\play2.gif") Then
            My.Resources.play2.Save(ImagePath(UserProjectsFolder & "\Resources\Images\play2.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\quest.gif") Then
            My.Resources.quest.Save(ImagePath(UserProjectsFolder & "\Resources\Images\quest.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\w1.gif") Then
            My.Resources.w1.Save(ImagePath(UserProjectsFolder & "\Resources\Images\w1.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\w2.gif") Then
            My.Resources.w2.Save(ImagePath(UserProjectsFolder & "\Resources\Images\w2.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\w3.gif") Then
            My.Resources.w3.Save(ImagePath(UserProjectsFolder & "\Resources\Images\w3.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\w4.gif") Then
            My.Resources.w4.Save(ImagePath(UserProjectsFolder & "\Resources\Images\w4.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\w5.gif") Then
            My.Resources.w5.Save(ImagePath(UserProjectsFolder & "\Resources\Images\w5.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\w6.gif") Then
            My.Resources.w6.Save(ImagePath(UserProjectsFolder & "\Resources\Images\w6.gif"))
        End If
        ' From here on the file names contain hyphens or other extensions. The resource property
        ' names use underscores where the file names have hyphens.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\bkground1.gif") Then
            My.Resources.bkground1.Save(ImagePath(UserProjectsFolder & "\Resources\Images\bkground1.gif"))
        End If
        'Add new file r_select
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\r-select.png") Then
            ' The file is named r-select.png on disk, while the property is r_select, because a
            ' hyphen is not allowed in an identifier.
            My.Resources.r_select.Save(ImagePath(UserProjectsFolder & "\Resources\Images\r-select.png"))
        End If
        'Add new file r_unselect
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\r-unselect.png") Then
            My.Resources.r_unselect.Save(ImagePath(UserProjectsFolder & "\Resources\Images\r-unselect.png"))
        End If
        'Add new file button
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\button.png") Then
            My.Resources.button.Save(ImagePath(UserProjectsFolder & "\Resources\Images\button.png"))
        End If
        'Add new file button1
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\button1.png") Then
            My.Resources.button1.Save(ImagePath(UserProjectsFolder & "\Resources\Images\button1.png"))
        End If
        ' Unlike the other images, the two checkbox images are deleted at every start and then
        ' rewritten, so they always match the embedded version. If the delete fails, for example
        ' because the file is locked, the empty Catch keeps the old file.
        If My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\checkbox_Checked.png") Then
            Try
                My.Computer.FileSystem.DeleteFile(UserProjectsFolder & "\Resources\Images\checkbox_Checked.png")
            Catch
            End Try
        End If
        ' This check matters only when the delete above failed. In that case the existing file is
        ' left alone, and Save is not attempted on a file that is still present.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\checkbox_Checked.png") Then
            My.Resources.checkbox_Checked.Save(ImagePath(UserProjectsFolder & "\Resources\Images\checkbox_Checked.png"))
        End If
        If My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\checkbox_Unchecked.png") Then
            Try
                My.Computer.FileSystem.DeleteFile(UserProjectsFolder & "\Resources\Images\checkbox_Unchecked.png")
            Catch
            End Try
        End If
        ' Same delete-then-rewrite sequence as for checkbox_Checked.png.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\checkbox_Unchecked.png") Then
            My.Resources.checkbox_Unchecked.Save(ImagePath(UserProjectsFolder & "\Resources\Images\checkbox_Unchecked.png"))
        End If

        ' These are back to the write-only-if-missing rule used for the earlier images.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\bkground25.gif") Then
            My.Resources.bkground25.Save(ImagePath(UserProjectsFolder & "\Resources\Images\bkground25.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\seal.gif") Then
            My.Resources.seal.Save(ImagePath(UserProjectsFolder & "\Resources\Images\seal.gif"))
        End If
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Images\trademark.jpg") Then
            My.Resources.trademark.Save(ImagePath(UserProjectsFolder & "\Resources\Images\trademark.jpg"))
        End If
        ' The Sounds folder is created before MySoundFiles and the tt.wav write below, both of
        ' which place files in it.
        If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources\Sounds") Then
            My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Resources\Sounds")
        End If
        ' Only luja.wav is tested. If it is present, MySoundFiles is skipped even when other sound
        ' files are missing.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Resources\Sounds\luja.wav") Then
            MySoundFiles()
        End If
        Strm = My.Resources.cuckoo
        Try
            ' Unlike the images, tt.wav is rewritten at every start. FileMode.Create truncates any
            ' existing file, so the disk copy always matches the resource.
            Strm = My.Resources.tt
            ' The array is sized to the stream length. For example, a 4000-byte stream gives ReDim
            ' bytes(3999), which holds 4000 elements, and the Write call below writes
            ' bytes.Length, which is 4000.
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(UserProjectsFolder & "\Resources\Sounds\tt.wav", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try

        ' The template is written only when it is absent. The Templates folder is not created
        ' here, so if it does not exist the StreamWriter constructor throws and the empty Catch
        ' leaves no template.
        If Not My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Templates\sampler.html") Then

            Try
                Dim cFileContents As String
                ' The sampler resource is a String, not a Stream, so it is written as text instead
                ' of being copied byte by byte.
                cFileContents = My.Resources.sampler
                Dim tstream As New StreamWriter(UserProjectsFolder & "\Templates\sampler.html")
                ' WriteLine adds a line terminator after the resource text.
                tstream.WriteLine(cFileContents)
                tstream.Close()
                tstream.Dispose()
            Catch
            End Try

        End If

        ' The sample quiz is reinstalled only when the Flags value is exactly "no". A missing
        ' value or missing key returns Nothing, which does not equal "no", so nothing happens in
        ' that case.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version", "Flags", Nothing) = "no" Then
            If My.Computer.FileSystem.FileExists(UserProjectsFolder & "\Flags of the World.MCQUIZ") Then
                ' The old sample quiz is removed first. This delete is outside the Try, so if it
                ' fails the error propagates to the caller.
                My.Computer.FileSystem.DeleteFile(UserProjectsFolder & "\Flags of the World.MCQUIZ")
            End If
            Try
                Strm = My.Resources.Flags
                ReDim bytes(Strm.Length - 1)
                Strm.Read(bytes, 0, Int(Strm.Length))
                Dim fstr As New FileStream(UserProjectsFolder & "\Flags of the World.MCQUIZ", FileMode.Create)
                fstr.Write(bytes, 0, bytes.Length)
                fstr.Close()
                fstr.Dispose()
                ' "yes" is written only after the file was fully written. A failure earlier in the
                ' Try leaves "no" in place, and the reinstall is retried at the next start.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version", "Flags", "yes")
            Catch
            End Try
        End If
        ' The icon is copied from the program folder into the machine-level windir folder once. If
        ' the copy fails, for example for lack of write rights there, it is skipped silently and
        ' retried at each later start.
        If Not My.Computer.FileSystem.FileExists(System.Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine) & "\docs.ico") Then
            Try
                My.Computer.FileSystem.CopyFile(Application.StartupPath & "\docs.ico", System.Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine) & "\docs.ico")
            Catch
            End Try
        End If
        ' folderSpec first names the shared language folder. It is reused later for the
        ' startup-folder tree.
        Dim folderSpec As String, bRes As Boolean
        folderSpec = CommonApplicationFolder & "\Tornenor\language"
        Try

            bRes = FSO.FolderExists(folderSpec)
            ' An existing language folder skips the whole shared extraction below. Because of
            ' this, the language XML and list files are written only in the run that creates the
            ' folder. Later changes to the embedded resources do not reach that folder while it
            ' exists.
            If bRes = True Then GoTo SkipLanguage
            ' FileSystemObject.CreateFolder raises an error when the folder already exists and
            ' does not create parent folders. So if the parent already exists but language does
            ' not, this first call throws, and creation continues in the Catch below.
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\en")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\bg")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\de")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\el")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\es")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\nl")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\pt")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\cs")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\tr")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\fr")
            FSO.CreateFolder(CommonApplicationFolder & "\Tornenor\List")

        Catch
            ' This is the fallback path. My.Computer.FileSystem.CreateDirectory does not throw for
            ' an existing folder and creates missing parents, so it can finish a tree that was
            ' partly built above.
            Try

                ' The existence check is repeated here because GoTo from inside this Catch is the
                ' only way to leave without recreating the folders.
                If My.Computer.FileSystem.DirectoryExists(CommonApplicationFolder & "\Tornenor\language") Then GoTo SkipLanguage
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor")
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
                My.Computer.FileSystem.CreateDirectory(CommonApplicationFolder & "\Tornenor\List")
            Catch

                ' If neither method can create the folders, a critical message is shown. End then
                ' stops the whole application at once, so none of the later steps run.
                MsgBox("There has been a serious problem creating the language files required by the Quiz Maker. Please check that you have the necessary user rights to run the program. You are recommended to contact support@quizmaker.example if the problem persists", MsgBoxStyle.Critical)
                End
            End Try
        End Try
        ' Each resource is extracted in its own Try so that one failing write does not stop the
        ' others. All ten language folders receive QResource.xml, but only en and de also receive
        ' Resource.xml.
        Try
            Strm = My.Resources.QResourceen
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            ' FileMode.Create replaces any existing QResource.xml. In practice the file is new
            ' here, because this code runs only after the folders were created.
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\en\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        Try
            Strm = My.Resources.Resourceen
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\en\Resource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'de
        Try
            Strm = My.Resources.QResourcede
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\de\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        Try
            Strm = My.Resources.Resourcede
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\de\Resource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'Bulgarian QResourcebg
        Try
            ' Bulgarian gets only QResource.xml, as do el, es, nl, pt, cs, tr and fr below.
            Strm = My.Resources.QResourcebg
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\bg\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try

        'el
        Try
            Strm = My.Resources.QResourceel
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\el\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'es
        Try
            Strm = My.Resources.QResourcees
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\es\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'nl
        Try
            Strm = My.Resources.QResourcenl
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\nl\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'pt
        Try
            Strm = My.Resources.QResourcept
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\pt\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'cs
        Try
            Strm = My.Resources.QResourcecs
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\cs\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'Add Turkish resource
        'tr
        Try
            Strm = My.Resources.QResourcetr
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\tr\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        Try
            ' French writes to the fr folder created above. It is the last of the ten language
            ' folders.
            Strm = My.Resources.QResourcefr
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\language\fr\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try

        'CorrectAnswer 
        Try
            ' The three list files go into the List folder rather than a language folder, with the
            ' .mc extension.
            Strm = My.Resources.CorrectAnswer
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\List\CorrectAnswer.mc", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'QuizTypeNames
        Try
            ' The resource property is QuizTypeNames1, while the file written is QuizTypeNames.mc.
            Strm = My.Resources.QuizTypeNames1
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\List\QuizTypeNames.mc", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try

        'reserve2
        Try
            Strm = My.Resources.Reserve2
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(CommonApplicationFolder & "\Tornenor\List\Reserve2.mc", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
' This label is reached either after the extraction above or directly when the shared language
' folder already existed.
SkipLanguage:

        ' Any major version of 6 or higher skips the startup-folder copy completely. For example,
        ' version 10.0 jumps to Skipixp, while version 5.1 continues below.
        If Environment.OSVersion.Version.Major >= 6 Then ' Windows Vista and later
            GoTo Skipixp
        End If

        ' This names the language tree beside the executable. The trailing backslash does not
        ' affect the FolderExists test.
        folderSpec = System.Windows.Forms.Application.StartupPath & "\QuizResources\language\"
        Try

            bRes = FSO.FolderExists(folderSpec)
            If bRes = True Then GoTo Skipixp
            ' Unlike the shared tree, the parent QuizResources folder is created only when it is
            ' missing. This keeps the first CreateFolder call from throwing merely because the
            ' parent already exists.
            If FSO.FolderExists(System.Windows.Forms.Application.StartupPath & "\QuizResources") = False Then
                FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources")
            End If
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\en")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\bg")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\de")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\el")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\es")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\nl")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\pt")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\cs")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\tr")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\fr")
            FSO.CreateFolder(System.Windows.Forms.Application.StartupPath & "\QuizResources\List")

        Catch
            ' This is the fallback for a failed FileSystemObject attempt, with the same existence
            ' check and exit by GoTo as the shared tree above.
            Try

                If My.Computer.FileSystem.DirectoryExists(System.Windows.Forms.Application.StartupPath & "\QuizResources\language") Then GoTo Skipixp
                If My.Computer.FileSystem.DirectoryExists(System.Windows.Forms.Application.StartupPath & "\Resources") = False Then
                    My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Resources")
                End If
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\en")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\bg")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\de")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\el")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\es")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\nl")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\pt")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\cs")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\tr")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\fr")
                My.Computer.FileSystem.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\QuizResources\List")
            Catch

                ' Failing to build the startup-folder tree is treated as fatal in the same way: a
                ' message is shown and the application ends.
                MsgBox("There has been a serious problem creating the language files required by the Quiz Maker. Please check that you have the necessary user rights to run the program. You are recommended to contact support@quizmaker.example if the problem persists", MsgBoxStyle.Critical)
                End
            End Try
        End Try

        ' The same language and list extractions are repeated into the startup-folder tree. Again
        ' only en and de receive Resource.xml, and each write is isolated in its own Try.
        Try
            Strm = My.Resources.QResourceen
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\en\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        Try
            Strm = My.Resources.Resourceen
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\en\Resource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'de
        Try
            Strm = My.Resources.QResourcede
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\de\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        Try
            Strm = My.Resources.Resourcede
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\de\Resource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try

        'Bulgarian QResourcebg
        Try
            ' Bulgarian again gets only QResource.xml, like the other non-en, non-de languages.
            Strm = My.Resources.QResourcebg
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\bg\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try

        'el
        Try
            Strm = My.Resources.QResourceel
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\el\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'es
        Try
            Strm = My.Resources.QResourcees
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\es\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'nl
        Try
            Strm = My.Resources.QResourcenl
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\nl\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'pt
        Try
            Strm = My.Resources.QResourcept
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\pt\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'cs
        Try
            Strm = My.Resources.QResourcecs
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\cs\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'Add Turkish resource
        'tr
        Try
            Strm = My.Resources.QResourcetr
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\tr\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'fr
        Try
            Strm = My.Resources.QResourcefr
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\language\fr\QResource.xml", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'CorrectAnswer 
        Try
            ' The list files are copied again into the startup-folder List directory.
            Strm = My.Resources.CorrectAnswer
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\List\CorrectAnswer.mc", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
        'QuizTypeNames
        Try
            Strm = My.Resources.QuizTypeNames1
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\List\QuizTypeNames.mc", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try

        'reserve2
        Try
            Strm = My.Resources.Reserve2
            ReDim bytes(Strm.Length - 1)
            Strm.Read(bytes, 0, Int(Strm.Length))
            Dim fstream As New FileStream(System.Windows.Forms.Application.StartupPath & "\QuizResources\List\Reserve2.mc", FileMode.Create)
            fstream.Write(bytes, 0, bytes.Length)
            fstream.Close()
            fstream.Dispose()
        Catch
        End Try
' This label ends the function. It is reached after the startup-folder extraction, when that tree
' already existed, or on major version 6 and later.
Skipixp:

    End Function

#End Region

End Module
