Imports System.IO

Partial Module mdlFileAccess

    ''' <summary>
    ''' Sets up the per-user project tree under UserProjectsFolder, and copies in the bundled
    ''' backgrounds, sounds, sample quizzes, database and templates when any folder in that tree had
    ''' to be created. It then installs language and list files into the shared folder under
    ''' CommonApplicationFolder. On Windows versions before 6, it also installs them into the
    ''' program folder.
    ''' </summary>
    Public Function FirstorNewRun() As Boolean
        ' One FileSystemObject serves the whole method: the project-tree checks, the shared-folder
        ' check after QuizResourceCirect and the program-folder check after LanguageCirect all use
        ' it. It is created before the first Try, outside every handler.
        Dim oFSO As New Scripting.FileSystemObject
        Dim bRunning As Boolean
        Dim ufExists As Boolean
        ' ufExists starts True and any folder that has to be created sets it to False. The full
        ' content copy runs only when it is False. Recreating a single missing subfolder, such as
        ' Temp, is enough to recopy everything. That recopy overwrites the templates, but the
        ' sample quizzes and mc.mdb are written with FileMode.CreateNew, so those already there
        ' keep the user's data.
        ufExists = True
        ' Any exception from a FolderExists or CreateFolder call leaves this block at once.
        ' Folders later in the list are then handled only by the My.Computer.FileSystem fallback
        ' in the Catch.
        Try
            ' Parents are created before children because FSO CreateFolder does not create
            ' intermediate folders. Keep this order if folders are added.
            If Not oFSO.FolderExists(UserProjectsFolder) Then
                ' With a fresh profile, the root and all eight subfolders are missing, so every If
                ' runs and ufExists ends False. On a later run where nothing was deleted, every
                ' check finds its folder and ufExists stays True.
                oFSO.CreateFolder(UserProjectsFolder)
                ufExists = False
            End If
            ' All copy targets below are inside these folders. FileStream and StreamWriter do not
            ' create directories, so each folder must exist before its files are written.
            If Not oFSO.FolderExists(UserProjectsFolder & "\Resources") Then
                oFSO.CreateFolder(UserProjectsFolder & "\Resources")
                ufExists = False
            End If
            If Not oFSO.FolderExists(UserProjectsFolder & "\Resources\Database") Then
                oFSO.CreateFolder(UserProjectsFolder & "\Resources\Database")
                ufExists = False
            End If
            If Not oFSO.FolderExists(UserProjectsFolder & "\Resources\Images") Then
                oFSO.CreateFolder(UserProjectsFolder & "\Resources\Images")
                ufExists = False
            End If
            If Not oFSO.FolderExists(UserProjectsFolder & "\Resources\MyEBook") Then
                oFSO.CreateFolder(UserProjectsFolder & "\Resources\MyEBook")
                ufExists = False
            End If
            If Not oFSO.FolderExists(UserProjectsFolder & "\Resources\MyEBook\AddFiles") Then
                oFSO.CreateFolder(UserProjectsFolder & "\Resources\MyEBook\AddFiles")
                ufExists = False
            End If
            If Not oFSO.FolderExists(UserProjectsFolder & "\Resources\Sounds") Then
                oFSO.CreateFolder(UserProjectsFolder & "\Resources\Sounds")
                ufExists = False
            End If
            If Not oFSO.FolderExists(UserProjectsFolder & "\Resources\Temp") Then
                oFSO.CreateFolder(UserProjectsFolder & "\Resources\Temp")
                ufExists = False
            End If
            If Not oFSO.FolderExists(UserProjectsFolder & "\Templates") Then
                oFSO.CreateFolder(UserProjectsFolder & "\Templates")
                ufExists = False
            End If
        Catch
            ' If the Scripting FileSystemObject fails, for example when the COM component is
            ' unavailable, the same tree is built again with My.Computer.FileSystem. Folders the
            ' first attempt already made are found by the existence checks and skipped. ufExists
            ' keeps any False set before the failure, so a partial first attempt still triggers
            ' the copy.
            Try
                ' The fallback checks the same nine paths in the same order as the FSO block. A
                ' folder added to one list has to be added to the other, or a run that falls back
                ' would leave it out.
                If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder) Then
                    ' Unlike FSO CreateFolder, CreateDirectory makes missing parents, so these Ifs
                    ' would succeed in any order; the order only mirrors the FSO block.
                    My.Computer.FileSystem.CreateDirectory(UserProjectsFolder)
                    ufExists = False
                End If
                If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources") Then
                    My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Resources")
                    ufExists = False
                End If
                If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources\Database") Then
                    My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Resources\Database")
                    ufExists = False
                End If
                If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources\Images") Then
                    My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Resources\Images")
                    ufExists = False
                End If
                If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources\MyEBook") Then
                    My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Resources\MyEBook")
                    ufExists = False
                End If
                If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources\MyEBook\AddFiles") Then
                    My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Resources\MyEBook\AddFiles")
                    ufExists = False
                End If
                If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources\Sounds") Then
                    My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Resources\Sounds")
                    ufExists = False
                End If
                If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Resources\Temp") Then
                    My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Resources\Temp")
                    ufExists = False
                End If
                If Not My.Computer.FileSystem.DirectoryExists(UserProjectsFolder & "\Templates") Then
                    My.Computer.FileSystem.CreateDirectory(UserProjectsFolder & "\Templates")
                    ufExists = False
                End If
            Catch
                ' Without the project folders nothing later can be written, so End stops the whole
                ' process at once. No Finally blocks or form closing events run after it.
                MsgBox("There has been a serious problem creating the files required by the Quiz Maker. Please check that you have the necessary user rights to run the program. You are recommended to contact support@quizmaker.example if the problem persists", MsgBoxStyle.Critical)
                End
            End Try
            ' Skips the copy when neither attempt had to create a folder. Without an exception,
            ' the same skip happens through the If Not ufExists test below.
            If (ufExists) Then
                GoTo QuizResourceCirect
            End If
        End Try
        ' Control reaches this test without a jump when the FSO block finished, whatever ufExists
        ' holds, or when the fallback created at least one folder. For example, if only Sounds is
        ' missing, FSO creates it, ufExists becomes False, and the backgrounds, sounds, samples,
        ' database and templates are all written again.
        If (Not (ufExists)) Then
            ' TransferResourceFile receives a forward-slash path relative to the project tree.
            ' Each background is listed under two names, N and 0N, and 15 and 20 use .jpg for the
            ' first name. New backgrounds should follow the same pairing if both forms are
            ' expected elsewhere.
            Call TransferResourceFile("Resources/Images/bkground1.gif")
            Call TransferResourceFile("Resources/Images/bkground01.gif")
            Call TransferResourceFile("Resources/Images/bkground2.gif")
            Call TransferResourceFile("Resources/Images/bkground02.gif")
            Call TransferResourceFile("Resources/Images/bkground3.gif")
            Call TransferResourceFile("Resources/Images/bkground03.gif")
            Call TransferResourceFile("Resources/Images/bkground4.gif")
            Call TransferResourceFile("Resources/Images/bkground04.gif")
            Call TransferResourceFile("Resources/Images/bkground5.gif")
            Call TransferResourceFile("Resources/Images/bkground05.gif")
            Call TransferResourceFile("Resources/Images/bkground6.gif")
            Call TransferResourceFile("Resources/Images/bkground06.gif")
            Call TransferResourceFile("Resources/Images/bkground7.gif")
            Call TransferResourceFile("Resources/Images/bkground07.gif")
            Call TransferResourceFile("Resources/Images/bkground8.gif")
            Call TransferResourceFile("Resources/Images/bkground08.gif")
            Call TransferResourceFile("Resources/Images/bkground9.gif")
            Call TransferResourceFile("Resources/Images/bkground09.gif")
            Call TransferResourceFile("Resources/Images/bkground10.gif")
            Call TransferResourceFile("Resources/Images/bkground010.gif")
            Call TransferResourceFile("Resources/Images/bkground11.gif")
            Call TransferResourceFile("Resources/Images/bkground011.gif")
            Call TransferResourceFile("Resources/Images/bkground12.gif")
            Call TransferResourceFile("Resources/Images/bkground012.gif")
            Call TransferResourceFile("Resources/Images/bkground13.gif")
            Call TransferResourceFile("Resources/Images/bkground013.gif")
            Call TransferResourceFile("Resources/Images/bkground14.gif")
            Call TransferResourceFile("Resources/Images/bkground014.gif")
            Call TransferResourceFile("Resources/Images/bkground15.jpg")
            Call TransferResourceFile("Resources/Images/bkground015.gif")
            Call TransferResourceFile("Resources/Images/bkground16.gif")
            Call TransferResourceFile("Resources/Images/bkground016.gif")
            Call TransferResourceFile("Resources/Images/bkground17.gif")
            Call TransferResourceFile("Resources/Images/bkground017.gif")
            Call TransferResourceFile("Resources/Images/bkground18.gif")
            Call TransferResourceFile("Resources/Images/bkground018.gif")
            Call TransferResourceFile("Resources/Images/bkground19.gif")
            Call TransferResourceFile("Resources/Images/bkground019.gif")
            Call TransferResourceFile("Resources/Images/bkground20.jpg")
            Call TransferResourceFile("Resources/Images/bkground020.gif")
            Call TransferResourceFile("Resources/Images/bkground21.gif")
            Call TransferResourceFile("Resources/Images/bkground021.gif")
            Call TransferResourceFile("Resources/Images/bkground22.gif")
            Call TransferResourceFile("Resources/Images/bkground022.gif")
            Call TransferResourceFile("Resources/Images/bkground23.gif")
            Call TransferResourceFile("Resources/Images/bkground023.gif")
            Call TransferResourceFile("Resources/Images/bkground24.gif")
            Call TransferResourceFile("Resources/Images/bkground024.gif")
            Call TransferResourceFile("Resources/Images/bkground25.gif")
            Call TransferResourceFile("Resources/Images/bkground025.gif")
            Call TransferResourceFile("Resources/Images/bkground26.gif")
            Call TransferResourceFile("Resources/Images/bkground026.gif")
            Call TransferResourceFile("Resources/Images/bkground27.gif")
            Call TransferResourceFile("Resources/Images/bkground027.gif")
            Call TransferResourceFile("Resources/Images/bkground28.gif")
            Call TransferResourceFile("Resources/Images/bkground028.gif")
            Call TransferResourceFile("Resources/Images/bkground29.gif")
            Call TransferResourceFile("Resources/Images/bkground029.gif")
            Call TransferResourceFile("Resources/Images/bkground30.gif")
            Call TransferResourceFile("Resources/Images/bkground030.gif")
            Call TransferResourceFile("Resources/Images/bkground31.gif")
            Call TransferResourceFile("Resources/Images/bkground031.gif")
            Call TransferResourceFile("Resources/Images/bkground32.gif")
            Call TransferResourceFile("Resources/Images/bkground032.gif")
            Call TransferResourceFile("Resources/Images/bkground33.gif")
            Call TransferResourceFile("Resources/Images/bkground033.gif")
            Call TransferResourceFile("Resources/Images/bkground34.gif")
            Call TransferResourceFile("Resources/Images/bkground034.gif")
            Call TransferResourceFile("Resources/Images/bkground35.gif")
            Call TransferResourceFile("Resources/Images/bkground035.gif")
            Call TransferResourceFile("Resources/Images/bkground36.gif")
            Call TransferResourceFile("Resources/Images/bkground036.gif")
            Call TransferResourceFile("Resources/Images/bkground37.gif")
            Call TransferResourceFile("Resources/Images/bkground037.gif")
            Call TransferResourceFile("Resources/Images/bkground38.gif")
            Call TransferResourceFile("Resources/Images/bkground038.gif")
            Call TransferResourceFile("Resources/Images/bkground39.gif")
            Call TransferResourceFile("Resources/Images/bkground039.gif")
            Call TransferResourceFile("Resources/Images/bkground40.gif")
            ' Backgrounds 1 to 40 each appear twice, 80 calls in all.
            Call TransferResourceFile("Resources/Images/bkground040.gif")
            ' fileData and resStream are reused by every block below. Each ReDim without Preserve
            ' discards the previous contents and sizes the buffer from the current resource's
            ' Length.
            Dim resStream As Stream = My.Resources.cuckoo
            Dim fileData() As Byte
            ' Each sound sits in its own Try with an empty Catch. A missing or unreadable resource
            ' is silently skipped and the remaining files are still written.
            Try
                resStream = My.Resources.cuckoo
                ' Length is a Long. A 3,000-byte resource gives an upper bound of 2,999, which is
                ' 3,000 slots. A zero-length resource gives bound -1, an empty array, so an empty
                ' file is still created.
                ReDim fileData(resStream.Length - 1)
                ' A single Read call is expected to return the whole resource. The count passes
                ' through Int and is narrowed to Integer for Stream.Read, so a resource of 2 GB or
                ' more would overflow here.
                resStream.Read(fileData, 0, Int(resStream.Length))
                ' FileMode.Create truncates an existing file of the same name, so every run
                ' through this path replaces the sounds in place.
                Dim fileOut As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\cuckoo.wav"), IO.FileMode.Create)
                fileOut.Write(fileData, 0, fileData.Length)
                fileOut.Close()
                fileOut.Dispose()
            Catch
            End Try
            ' Every sound block follows the same four steps: read the resource, size the buffer,
            ' read, then write under a literal file name. A new sound needs its own block with its
            ' own FileStream variable name.
            Try
                resStream = My.Resources.bonus
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file1 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\bonus.wav"), IO.FileMode.Create)
                file1.Write(fileData, 0, fileData.Length)
                file1.Close()
                file1.Dispose()
            Catch
            End Try
            ' Unlike the sounds around it, the camera block has no Try. A failure here leaves the
            ' method, so none of the later sounds, samples, database or templates are written, and
            ' neither language stage runs.
            resStream = My.Resources.camera
            ReDim fileData(resStream.Length - 1)
            resStream.Read(fileData, 0, Int(resStream.Length))
            Dim file2 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\camera.wav"), IO.FileMode.Create)
            file2.Write(fileData, 0, fileData.Length)
            file2.Close()
            file2.Dispose()
            Try
                resStream = My.Resources.car
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file8 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\car.wav"), IO.FileMode.Create)
                file8.Write(fileData, 0, fileData.Length)
                file8.Close()
                file8.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.cash
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file9 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\cash.wav"), IO.FileMode.Create)
                file9.Write(fileData, 0, fileData.Length)
                file9.Close()
                file9.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.cavalry
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file10 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\cavalry.wav"), IO.FileMode.Create)
                file10.Write(fileData, 0, fileData.Length)
                file10.Close()
                file10.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.chimes
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file11 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\chimes.wav"), IO.FileMode.Create)
                file11.Write(fileData, 0, fileData.Length)
                file11.Close()
                file11.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.creak
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file12 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\creak.wav"), IO.FileMode.Create)
                file12.Write(fileData, 0, fileData.Length)
                file12.Close()
                file12.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.ding
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file13 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\ding.wav"), IO.FileMode.Create)
                file13.Write(fileData, 0, fileData.Length)
                file13.Close()
                file13.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.doorbell
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file14 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\doorbell.wav"), IO.FileMode.Create)
                file14.Write(fileData, 0, fileData.Length)
                file14.Close()
                file14.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.drive
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file15 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\drive.wav"), IO.FileMode.Create)
                file15.Write(fileData, 0, fileData.Length)
                file15.Close()
                file15.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.doorbell
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file16 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\doorbell.wav"), IO.FileMode.Create)
                file16.Write(fileData, 0, fileData.Length)
                file16.Close()
                file16.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.drum
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file17 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\drum.wav"), IO.FileMode.Create)
                file17.Write(fileData, 0, fileData.Length)
                file17.Close()
                file17.Dispose()
            Catch
            End Try
            Try
                ' The resource property is _end, but the file is written as end.wav. File names in
                ' these blocks are literal strings and need not match the property names.
                resStream = My.Resources._end
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file18 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\end.wav"), IO.FileMode.Create)
                file18.Write(fileData, 0, fileData.Length)
                file18.Close()
                file18.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.evilaff
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file19 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\evilaff.wav"), IO.FileMode.Create)
                file19.Write(fileData, 0, fileData.Length)
                file19.Close()
                file19.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.explode
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file20 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\explode.wav"), IO.FileMode.Create)
                file20.Write(fileData, 0, fileData.Length)
                file20.Close()
                file20.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.glass
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file21 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\glass.wav"), IO.FileMode.Create)
                file21.Write(fileData, 0, fileData.Length)
                file21.Close()
                file21.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.gong
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file22 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\gong.wav"), IO.FileMode.Create)
                file22.Write(fileData, 0, fileData.Length)
                file22.Close()
                file22.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.good
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file23 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\good.wav"), IO.FileMode.Create)
                file23.Write(fileData, 0, fileData.Length)
                file23.Close()
                file23.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.gun
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file24 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\gun.wav"), IO.FileMode.Create)
                file24.Write(fileData, 0, fileData.Length)
                file24.Close()
                file24.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.kiss
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file25 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\kiss.wav"), IO.FileMode.Create)
                file25.Write(fileData, 0, fileData.Length)
                file25.Close()
                file25.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.luja
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file26 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\luja.wav"), IO.FileMode.Create)
                file26.Write(fileData, 0, fileData.Length)
                file26.Close()
                file26.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.magun
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file27 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\magun.wav"), IO.FileMode.Create)
                file27.Write(fileData, 0, fileData.Length)
                file27.Close()
                file27.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.moo
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file28 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\moo.wav"), IO.FileMode.Create)
                file28.Write(fileData, 0, fileData.Length)
                file28.Close()
                file28.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.no
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file29 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\no.wav"), IO.FileMode.Create)
                file29.Write(fileData, 0, fileData.Length)
                file29.Close()
                file29.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.phone
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file30 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\phone.wav"), IO.FileMode.Create)
                file30.Write(fileData, 0, fileData.Length)
                file30.Close()
                file30.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.ringout
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file31 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\ringout.wav"), IO.FileMode.Create)
                file31.Write(fileData, 0, fileData.Length)
                file31.Close()
                file31.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.scream
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file32 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\scream.wav"), IO.FileMode.Create)
                file32.Write(fileData, 0, fileData.Length)
                file32.Close()
                file32.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.sheep
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file33 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\sheep.wav"), IO.FileMode.Create)
                file33.Write(fileData, 0, fileData.Length)
                file33.Close()
                file33.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.snore
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file34 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\snore.wav"), IO.FileMode.Create)
                file34.Write(fileData, 0, fileData.Length)
                file34.Close()
                file34.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.tt
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file35 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\tt.wav"), IO.FileMode.Create)
                file35.Write(fileData, 0, fileData.Length)
                file35.Close()
                file35.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.whoosh
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file36 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\whoosh.wav"), IO.FileMode.Create)
                file36.Write(fileData, 0, fileData.Length)
                file36.Close()
                file36.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.wow
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file37 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\wow.wav"), IO.FileMode.Create)
                file37.Write(fileData, 0, fileData.Length)
                file37.Close()
                file37.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.zish
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file38 As New IO.FileStream((UserProjectsFolder & "\Resources\Sounds\zish.wav"), IO.FileMode.Create)
                file38.Write(fileData, 0, fileData.Length)
                file38.Close()
                file38.Dispose()
            Catch
            End Try
            ' Sample quizzes go in the project root rather than under Resources, with names that
            ' contain spaces and the .MCQUIZ extension.
            Try
                ' FileMode.CreateNew throws IOException when the target already exists. The empty
                ' Catch turns that into a skip, so a sample quiz already in the folder keeps its
                ' contents.
                resStream = My.Resources.Days
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                ' The Days resource becomes "Days of the Week.MCQUIZ". The name on disk is fixed
                ' here, independent of the resource name.
                Dim file39 As New IO.FileStream((UserProjectsFolder & "\Days of the Week.MCQUIZ"), IO.FileMode.CreateNew)
                file39.Write(fileData, 0, fileData.Length)
                file39.Close()
                file39.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.Flags
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file40 As New IO.FileStream((UserProjectsFolder & "\Flags of the World.MCQUIZ"), IO.FileMode.CreateNew)
                file40.Write(fileData, 0, fileData.Length)
                file40.Close()
                file40.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.Prepositions
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file41 As New IO.FileStream((UserProjectsFolder & "\Prepositions.MCQUIZ"), IO.FileMode.CreateNew)
                file41.Write(fileData, 0, fileData.Length)
                file41.Close()
                file41.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.Bible
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file42 As New IO.FileStream((UserProjectsFolder & "\The Bible.MCQUIZ"), IO.FileMode.CreateNew)
                file42.Write(fileData, 0, fileData.Length)
                file42.Close()
                file42.Dispose()
            Catch
            End Try
            Try
                resStream = My.Resources.JamesBond
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file43 As New IO.FileStream((UserProjectsFolder & "\James Bond.MCQUIZ"), IO.FileMode.CreateNew)
                file43.Write(fileData, 0, fileData.Length)
                file43.Close()
                file43.Dispose()
            Catch
            End Try
            Dim qrFiles() As String = IO.Directory.GetFiles(Application.StartupPath & "\QuizResources")
            ' mc.mdb is written only when missing, so the data stored in it survives a recopy.
            Try
                resStream = My.Resources.mc
                ReDim fileData(resStream.Length - 1)
                resStream.Read(fileData, 0, Int(resStream.Length))
                Dim file44 As New IO.FileStream((UserProjectsFolder & "\Resources\Database\mc.mdb"), IO.FileMode.CreateNew)
                file44.Write(fileData, 0, fileData.Length)
                file44.Close()
                file44.Dispose()
            Catch
            End Try
            Dim cFileContents As String
            Dim sw As StreamWriter
            ' Templates are string resources rather than streams. StreamWriter with only a path
            ' overwrites an existing file and writes UTF-8 without a byte order mark. WriteLine
            ' adds one line break after the content.
            cFileContents = My.Resources.MCTemplate
            ' The template writes have no Try around them. If a template file is read-only or
            ' locked, the constructor throws out of FirstorNewRun, and the shared-folder and
            ' program-folder steps after QuizResourceCirect do not run on that call.
            sw = New StreamWriter(UserProjectsFolder & "\Templates\MCTemplate.html")
            ' WriteLine given a Nothing string writes only the line break, so an empty template
            ' resource would leave a file holding one empty line.
            sw.WriteLine(cFileContents)
            ' Close flushes the writer's buffered text before sw is pointed at the next template.
            ' Without it, the content could stay in the buffer of a writer that is never closed.
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.MCTemplatePHP
            sw = New StreamWriter(UserProjectsFolder & "\Templates\MCTemplatePHP.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.MCTemplatePHP2
            sw = New StreamWriter(UserProjectsFolder & "\Templates\MCTemplatePHP2.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.PTTemplate
            sw = New StreamWriter(UserProjectsFolder & "\Templates\PTTemplate.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.RMCTemplate
            sw = New StreamWriter(UserProjectsFolder & "\Templates\RMCTemplate.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.SMCTemplate
            sw = New StreamWriter(UserProjectsFolder & "\Templates\SMCTemplate.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.SMCTemplatePHP
            sw = New StreamWriter(UserProjectsFolder & "\Templates\SMCTemplatePHP.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.SMCTemplatePHP2
            sw = New StreamWriter(UserProjectsFolder & "\Templates\SMCTemplatePHP2.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.TMDefault
            sw = New StreamWriter(UserProjectsFolder & "\Templates\TMDefault.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.TaskManager
            sw = New StreamWriter(UserProjectsFolder & "\Templates\TaskManager.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            cFileContents = My.Resources.TMTemplate
            sw = New StreamWriter(UserProjectsFolder & "\Templates\TMTemplate.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
            ' sampler.html is written to the project root, next to the sample quizzes, not to
            ' Templates.
            cFileContents = My.Resources.sampler
            sw = New StreamWriter(UserProjectsFolder & "\sampler.html")
            sw.WriteLine(cFileContents)
            sw.Close()
            sw.Dispose()
        End If
' Every run reaches this point, whether or not the first-run copy happened. The shared-folder step
' below decides separately whether it has work to do.
QuizResourceCirect:
        ' This step runs on every call, either after the first-run copy or straight from the GoTo.
        ' Its own existence test limits it to a call that finds no shared root.
        Try
            ' Only the shared root folder's existence is checked. If it exists, both the folder
            ' creation and every language and list file copy below are skipped. New or changed
            ' language resources in a later build therefore reach this folder only if the root is
            ' absent. If the root exists but a language subfolder is missing, nothing recreates
            ' it.
            If oFSO.FolderExists(CommonApplicationFolder & "\Tornenor") Then GoTo LanguageCirect
            ' FSO CreateFolder throws when the folder already exists, and any such throw moves to
            ' the Catch. If the root was made here before a later failure, the fallback's
            ' existence check sees it and jumps to LanguageCirect, so none of the shared files get
            ' written.
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor")
            ' FSO needs each parent to exist first, so language comes before its ten subfolders:
            ' en, bg, de, el, es, nl, pt, cs, tr, fr. A new language needs a folder here, in the
            ' fallback list, in both program-folder lists, and its own copy block in each copy
            ' section.
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\en")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\bg")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\de")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\el")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\es")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\nl")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\pt")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\cs")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\tr")
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\language\fr")
            ' List is created last. If only this call fails, the fallback finds the root already
            ' present and jumps to LanguageCirect, so List is never made and every shared copy,
            ' languages included, is skipped.
            oFSO.CreateFolder(CommonApplicationFolder & "\Tornenor\List")
        Catch
            Try
                ' CreateDirectory in My.Computer.FileSystem creates missing parents and does not
                ' throw for an existing folder. The explicit subfolder list is kept only to mirror
                ' the FSO attempt.
                If (My.Computer.FileSystem.DirectoryExists(CommonApplicationFolder & "\Tornenor")) Then GoTo LanguageCirect
                ' CreateDirectory would build language and its parents from any one deeper path,
                ' so the fallback succeeds even where FSO failed on a missing parent.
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
                ' The language folders are treated as required. A failure in both attempts ends
                ' the process with the same message style as the project folder failure.
                MsgBox("There has been a serious problem creating the language files required by the Quiz Maker. Please check that you have the necessary user rights to run the program. You are recommended to contact support@quizmaker.example if the problem persists", MsgBoxStyle.Critical)
                End
            End Try
        End Try
        ' The copies below are reached only when the shared root folder did not exist at the check
        ' above. Each file is wrapped in its own Try so one failing resource does not stop the
        ' remaining languages.
        Dim stream1 As Stream
        ' stream1 and data1 serve both the shared-folder copies and the program-folder copies.
        ' Every block sets both again, so nothing carries over from the previous file.
        Dim data1() As Byte
        ' This point is reached only by falling through the folder creation, from the FSO block or
        ' its fallback. Both jumps to LanguageCirect pass over it.
        Try
            ' en and de ship both QResource.xml and Resource.xml. The other languages ship only
            ' QResource.xml.
            stream1 = My.Resources.QResourceen
            ' For a 2,048-byte resource the bound is 2,047, so data1 holds exactly the 2,048 bytes
            ' Read is asked for.
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            ' FileMode.Create replaces any file of that name. These language files are not
            ' protected the way CreateNew protects the sample quizzes.
            Dim file45 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\en\QResource.xml"), IO.FileMode.Create)
            file45.Write(data1, 0, data1.Length)
            file45.Close()
            file45.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.Resourceen
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file46 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\en\Resource.xml"), IO.FileMode.Create)
            file46.Write(data1, 0, data1.Length)
            file46.Close()
            file46.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.QResourcede
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file47 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\de\QResource.xml"), IO.FileMode.Create)
            file47.Write(data1, 0, data1.Length)
            file47.Close()
            file47.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.Resourcede
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file48 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\de\Resource.xml"), IO.FileMode.Create)
            file48.Write(data1, 0, data1.Length)
            file48.Close()
            file48.Dispose()
        Catch
        End Try
        Try
            ' The copy order, en and de first, differs from the folder order. It does not matter,
            ' because every folder exists by the time any copy runs.
            stream1 = My.Resources.QResourcebg
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file49 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\bg\QResource.xml"), IO.FileMode.Create)
            file49.Write(data1, 0, data1.Length)
            file49.Close()
            file49.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.QResourceel
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file50 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\el\QResource.xml"), IO.FileMode.Create)
            file50.Write(data1, 0, data1.Length)
            file50.Close()
            file50.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.QResourcees
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file51 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\es\QResource.xml"), IO.FileMode.Create)
            file51.Write(data1, 0, data1.Length)
            file51.Close()
            file51.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.QResourcenl
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file52 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\nl\QResource.xml"), IO.FileMode.Create)
            file52.Write(data1, 0, data1.Length)
            file52.Close()
            file52.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.QResourcept
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file53 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\pt\QResource.xml"), IO.FileMode.Create)
            file53.Write(data1, 0, data1.Length)
            file53.Close()
            file53.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.QResourcecs
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file54 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\cs\QResource.xml"), IO.FileMode.Create)
            file54.Write(data1, 0, data1.Length)
            file54.Close()
            file54.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.QResourcetr
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file55 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\tr\QResource.xml"), IO.FileMode.Create)
            file55.Write(data1, 0, data1.Length)
            file55.Close()
            file55.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.QResourcefr
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file56 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\language\fr\QResource.xml"), IO.FileMode.Create)
            file56.Write(data1, 0, data1.Length)
            file56.Close()
            file56.Dispose()
        Catch
        End Try
        ' The List files are plain resource streams written with the .mc extension into the List
        ' subfolder.
        Try
            stream1 = My.Resources.CorrectAnswer
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file57 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\List\CorrectAnswer.mc"), IO.FileMode.Create)
            file57.Write(data1, 0, data1.Length)
            file57.Close()
            file57.Dispose()
        Catch
        End Try
        Try
            ' The resource is QuizTypeNames1, but the file is written as QuizTypeNames.mc, without
            ' the 1.
            stream1 = My.Resources.QuizTypeNames1
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file58 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\List\QuizTypeNames.mc"), IO.FileMode.Create)
            file58.Write(data1, 0, data1.Length)
            file58.Close()
            file58.Dispose()
        Catch
        End Try
        Try
            stream1 = My.Resources.Reserve2
            ReDim data1(stream1.Length - 1)
            stream1.Read(data1, 0, Int(stream1.Length))
            Dim file59 As New IO.FileStream((CommonApplicationFolder & "\Tornenor\List\Reserve2.mc"), IO.FileMode.Create)
            file59.Write(data1, 0, data1.Length)
            file59.Close()
            file59.Dispose()
        Catch
        End Try
LanguageCirect:
        ' Environment.OSVersion reports major version 5 for Windows 2000 and XP and 6 or higher
        ' from Vista on. Only the older versions get a second copy of the language and list files
        ' beside the executable, under QuizResources.
        If Environment.OSVersion.Version.Major < 6 Then
            ' This stage does not depend on the shared-folder result. On these Windows versions it
            ' runs on any call that finds QuizResources\language absent, even when the shared root
            ' already existed.
            Try
                ' As with the shared folder, the presence of QuizResources\language alone decides
                ' whether the program-folder copy runs at all. If it exists, the whole block,
                ' including the file writes, is skipped.
                If oFSO.FolderExists((Application.StartupPath & "\QuizResources\language\")) Then GoTo QuizResourceCirect1
                ' QuizResources is created only when missing because the language check above may
                ' fail while QuizResources itself already exists. FSO CreateFolder would throw on
                ' an existing folder.
                If oFSO.FolderExists((Application.StartupPath & "\QuizResources")) = False Then
                    oFSO.CreateFolder((Application.StartupPath & "\QuizResources"))
                End If
                ' The same ten language folders and List as in the shared folder are created, so
                ' every copy block below has its target folder.
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\en"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\bg"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\de"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\el"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\es"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\nl"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\pt"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\cs"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\tr"))
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\language\fr"))
                ' If only List fails here, the fallback finds language present and jumps to
                ' QuizResourceCirect1. List is then never created, and every program-folder copy,
                ' languages included, is skipped.
                oFSO.CreateFolder((Application.StartupPath & "\QuizResources\List"))
            Catch
                Try
                    ' Repeats the same existence test with My.Computer.FileSystem after an FSO
                    ' failure. A language folder created before the failure is enough to skip the
                    ' file copies.
                    If (My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\QuizResources\language")) Then GoTo QuizResourceCirect1
                    If (My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Resources") = False) Then
                        My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Resources")
                    End If
                    ' CreateDirectory also makes QuizResources, as a missing parent of language,
                    ' so this fallback needs no separate step for it.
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
                    My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\QuizResources\List")
                Catch
                    ' A double failure here ends the process with End, like the shared-folder
                    ' case, so none of the program-folder copies are attempted.
                    MsgBox("There has been a serious problem creating the language files required by the Quiz Maker. Please check that you have the necessary user rights to run the program. You are recommended to contact support@quizmaker.example if the problem persists", MsgBoxStyle.Critical)
                    End
                End Try
            End Try
            ' These are the same resources written to the shared folder, now written under the
            ' program folder with identical relative paths.
            Try
                ' These copies run whenever this call created the language folder, by either
                ' attempt. The contents of existing folders are never checked.
                stream1 = My.Resources.QResourceen
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                ' Every target is under Application.StartupPath, so these writes need write access
                ' to the program's own folder. A refused write is swallowed file by file by the
                ' empty Catch.
                Dim file60 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\en\QResource.xml"), IO.FileMode.Create)
                file60.Write(data1, 0, data1.Length)
                file60.Close()
                file60.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.Resourceen
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file61 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\en\Resource.xml"), IO.FileMode.Create)
                file61.Write(data1, 0, data1.Length)
                file61.Close()
                file61.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QResourcede
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file62 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\de\QResource.xml"), IO.FileMode.Create)
                file62.Write(data1, 0, data1.Length)
                file62.Close()
                file62.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.Resourcede
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file63 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\de\Resource.xml"), IO.FileMode.Create)
                file63.Write(data1, 0, data1.Length)
                file63.Close()
                file63.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QResourcebg
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file64 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\bg\QResource.xml"), IO.FileMode.Create)
                file64.Write(data1, 0, data1.Length)
                file64.Close()
                file64.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QResourceel
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file65 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\el\QResource.xml"), IO.FileMode.Create)
                file65.Write(data1, 0, data1.Length)
                file65.Close()
                file65.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QResourcees
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file66 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\es\QResource.xml"), IO.FileMode.Create)
                file66.Write(data1, 0, data1.Length)
                file66.Close()
                file66.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QResourcenl
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file67 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\nl\QResource.xml"), IO.FileMode.Create)
                file67.Write(data1, 0, data1.Length)
                file67.Close()
                file67.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QResourcept
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file68 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\pt\QResource.xml"), IO.FileMode.Create)
                file68.Write(data1, 0, data1.Length)
                file68.Close()
                file68.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QResourcecs
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file69 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\cs\QResource.xml"), IO.FileMode.Create)
                file69.Write(data1, 0, data1.Length)
                file69.Close()
                file69.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QResourcetr
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file70 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\tr\QResource.xml"), IO.FileMode.Create)
                file70.Write(data1, 0, data1.Length)
                file70.Close()
                file70.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QResourcefr
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file71 As New IO.FileStream((Application.StartupPath & "\QuizResources\language\fr\QResource.xml"), IO.FileMode.Create)
                file71.Write(data1, 0, data1.Length)
                file71.Close()
                file71.Dispose()
            Catch
            End Try
            Try
                ' The three list files close the program-folder copy with the same names as in the
                ' shared List folder; after them control falls through to QuizResourceCirect1.
                stream1 = My.Resources.CorrectAnswer
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file72 As New IO.FileStream((Application.StartupPath & "\QuizResources\List\CorrectAnswer.mc"), IO.FileMode.Create)
                file72.Write(data1, 0, data1.Length)
                file72.Close()
                file72.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.QuizTypeNames1
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file73 As New IO.FileStream((Application.StartupPath & "\QuizResources\List\QuizTypeNames.mc"), IO.FileMode.Create)
                file73.Write(data1, 0, data1.Length)
                file73.Close()
                file73.Dispose()
            Catch
            End Try
            Try
                stream1 = My.Resources.Reserve2
                ReDim data1(stream1.Length - 1)
                stream1.Read(data1, 0, Int(stream1.Length))
                Dim file74 As New IO.FileStream((Application.StartupPath & "\QuizResources\List\Reserve2.mc"), IO.FileMode.Create)
                file74.Write(data1, 0, data1.Length)
                file74.Close()
                file74.Dispose()
            Catch
            End Try
        End If
' All paths, including the skips taken through GoTo, end here.
QuizResourceCirect1:
        Return (bRunning)
    End Function

End Module
