''' <summary>The program's start.</summary>
Public Class StartTests
    Inherits ProgramTest

    ''' <summary>
    ''' Runs the built program under mono with HOME pointed at this test's home. It waits up to 60
    ''' seconds for the shared folder to be filled, then checks that the program is still running
    ''' its window. Finally it checks every file it expects the start to have written.
    ''' </summary>
    <Fact>
    Public Sub Start_OnAFreshHome_FillsTheProjectAndSharedFoldersAndRunsTheWindow()
        ' Under Mono the shared folder is fixed: what is there is put aside, and put back after.
        Dim sharedFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Tornenor")
        ' A random suffix keeps the set-aside copy from clashing with an existing folder.
        Dim putAside As String = sharedFolder & "." & Path.GetRandomFileName()
        If Directory.Exists(sharedFolder) Then Directory.Move(sharedFolder, putAside)
        ' The base constructor created Projects, and deleting it gives the program a fresh home.
        Directory.Delete(Projects)
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppContext.BaseDirectory, "Multiple Choice.exe") & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("HOME") = Home
        Try
            Using program As Process = Process.Start(start)
                Dim until As DateTime = DateTime.Now.AddSeconds(60)
                While DateTime.Now < until AndAlso Not File.Exists(Path.Combine(sharedFolder, "List", "Reserve2.mc"))
                    Threading.Thread.Sleep(200)
                End While
                ' The extra three seconds give the program time to end early if it is going to,
                ' before running is judged.
                Threading.Thread.Sleep(3000)
                Dim running As Boolean = Not program.HasExited
                ' The program is killed before the assertion, so a failing test leaves no process
                ' behind.
                If running Then program.Kill()
                Assert.True(running, "the program ended instead of running its window")
            End Using

            For Each folder As String In {"Resources/Database", "Resources/Images", "Resources/MyEBook/AddFiles", "Resources/Sounds", "Resources/Temp", "Templates"}
                Assert.True(Directory.Exists(Path.Combine(Projects, folder)), folder)
            Next
            For Each file As String In {"Resources/Images/bkground1.gif", "Resources/Images/bkground15.jpg", "Resources/Images/correct.gif", "Resources/Images/r-select.png",
                                        "Resources/Sounds/cuckoo.wav", "Resources/Sounds/tt.wav", "Days of the Week.MCQUIZ", "sampler.html", "Templates/sampler.html",
                                        "Resources/Database/mc.mdb", "Resources/Database/mcReserve.mdb"}
                Assert.True(IO.File.Exists(Path.Combine(Projects, file)), file)
            Next
            ' Image.FromFile throws on an unreadable image, so loading it checks that the gif was
            ' written whole.
            Using picture As Image = Image.FromFile(Path.Combine(Projects, "Resources/Images/correct.gif"))
            End Using
            Assert.Equal(IO.File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "QuizResources/Templates/MCTemplate.html")).Trim(),
                         IO.File.ReadAllText(Path.Combine(Projects, "Templates/MCTemplate.html")).Trim())
            For Each file As String In {"language/en/QResource.xml", "language/en/Resource.xml", "language/fr/QResource.xml", "List/CorrectAnswer.mc"}
                Assert.True(IO.File.Exists(Path.Combine(sharedFolder, file)), file)
            Next
        Finally
            ' The program's shared folder is removed, and what was there before is moved back,
            ' even when an assertion fails.
            If Directory.Exists(sharedFolder) Then Directory.Delete(sharedFolder, True)
            If Directory.Exists(putAside) Then Directory.Move(putAside, sharedFolder)
        End Try
    End Sub

    ''' <summary>
    ''' Compares the written files byte for byte with the resources. It then shows that a missing
    ''' Temp folder triggers the copy again without overwriting the user's quiz or database, and
    ''' that mustBeThereFiles rebuilds the language tree and tt.wav.
    ''' </summary>
    <Fact>
    Public Sub StartUpFiles_AreWrittenWhole_SpanishIncluded_AndARecopyKeepsTheUsersQuizAndDatabase()
        Dim quiz As String = Path.Combine(Projects, "Days of the Week.MCQUIZ")
        Dim database As String = Path.Combine(Projects, "Resources", "Database", "mc.mdb")
        ' The base constructor sets CommonApplicationFolder to Home\Common, which is why the
        ' shared tree lands there.
        Dim spanish As String = Path.Combine(Home, "Common", "Tornenor", "language", "es", "QResource.xml")

        FirstorNewRun()
        Assert.Equal(ResourceBytes("Days"), File.ReadAllBytes(quiz))
        Assert.Equal(ResourceBytes("cuckoo"), File.ReadAllBytes(Path.Combine(Projects, "Resources", "Sounds", "cuckoo.wav")))
        Assert.True(File.Exists(spanish))

        ' A lost Temp folder brings the first-run copy again.
        File.WriteAllText(quiz, "my quiz")
        File.WriteAllText(database, "my data")
        ' Removing Temp is what makes the second FirstorNewRun count as a new run.
        Directory.Delete(Path.Combine(Projects, "Resources", "Temp"))
        FirstorNewRun()
        Assert.Equal("my quiz", File.ReadAllText(quiz))
        Assert.Equal("my data", File.ReadAllText(database))

        ' mustBeThereFiles writes the shared language tree when it is missing, and tt.wav always.
        Directory.Delete(Path.Combine(Home, "Common"), True)
        mustBeThereFiles()
        Assert.True(File.Exists(spanish))
        Assert.Equal(ResourceBytes("tt"), File.ReadAllBytes(Path.Combine(Projects, "Resources", "Sounds", "tt.wav")))
    End Sub

    ''' <summary>
    ''' Only the default browser is registered and no other browser field is set, so the browser
    ''' menu should hold the single "Default Browser" item.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_OpensWithItsMenusToolbarAndTheDefaultBrowserItem()
        RegisterBrowser()
        FindDefaultBrowser()

        Using window As New BaseForm
            window.Show()
            Assert.Equal({"File", "Edit"}, window.Menu.MenuItems.Cast(Of MenuItem).Take(2).Select(Function(m) m.Text.Replace("&", "")))
            Assert.Equal("View Quiz", window.Controls.OfType(Of ToolBar).Single().Buttons(13).Text)
            Assert.Equal({"Default Browser"}, window.cMnuBrowsers.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
        End Using
    End Sub

End Class
