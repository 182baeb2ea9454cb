''' <summary>The jobs of the file module, on files and folders of the test's own.</summary>
Public Class FileModuleTests
    Inherits ProgramTest

    Private Const VersionKey As String = "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version"
    ''' <summary>
    ''' Background images are expected to be written into the Images folder under the projects
    ''' folder.
    ''' </summary>
    Private ReadOnly Images As String = Path.Combine(Projects, "Resources", "Images")

    ''' <summary>
    ''' Builds a quiz tree with a top-level quiz and a nested file, so that a copy must be recursive
    ''' to bring over Sub\a.txt.
    ''' </summary>
    Private Function OldProjects() As String
        Dim old As String = Path.Combine(Home, "Files", "Multiple Choice Quiz Maker", "My Quizzes")
        Directory.CreateDirectory(Path.Combine(old, "Sub"))
        File.WriteAllText(Path.Combine(old, "Old.MCQuiz"), "old quiz")
        File.WriteAllText(Path.Combine(old, "Sub", "a.txt"), "a")
        Return old
    End Function

    ''' <summary>
    ''' Reads a template as it ships beside the test binaries. That copy is the reference for what
    ''' the program writes or returns.
    ''' </summary>
    Private Shared Function Shipped(ByVal Template As String) As String
        Return File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "QuizResources", "Templates", Template))
    End Function

    ''' <summary>
    ''' The width marks which picture came back, since the height is always 2. The folder is created
    ''' first because Bitmap.Save does not create it.
    ''' </summary>
    Private Function Picture(ByVal FilePath As String, ByVal Width As Integer) As String
        Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
        Using bmp As New Bitmap(Width, 2)
            bmp.Save(FilePath, Imaging.ImageFormat.Png)
        End Using
        Return FilePath
    End Function

    ''' <summary>
    ''' Answering Yes must copy the whole old tree into the projects folder, show the "IMPORTANT"
    ''' message and write Upgraded=yes.
    ''' </summary>
    <Fact>
    Public Sub OldProjects_Yes_CopiesTheOldTreeInAndRecordsTheUpgrade()
        OldProjects()
        SetRegistry(VersionKey, "Upgraded", Nothing)
        Answer(Click("Yes"))

        mustBeThereFiles()

        Assert.Contains(Shown, Function(text) text.StartsWith("IMPORTANT"))
        Assert.Equal("old quiz", File.ReadAllText(Path.Combine(Projects, "Old.MCQuiz")))
        Assert.True(File.Exists(Path.Combine(Projects, "Sub", "a.txt")))
        Assert.Equal("yes", Microsoft.Win32.Registry.GetValue(VersionKey, "Upgraded", Nothing))
    End Sub

    ''' <summary>
    ''' Answering No still shows the question but copies nothing and writes no Upgraded value.
    ''' </summary>
    <Fact>
    Public Sub OldProjects_No_LeavesAllAsItWas()
        OldProjects()
        SetRegistry(VersionKey, "Upgraded", Nothing)
        Answer(Click("No"))

        mustBeThereFiles()

        Assert.NotEmpty(Shown)
        Assert.False(File.Exists(Path.Combine(Projects, "Old.MCQuiz")))
        Assert.Null(Microsoft.Win32.Registry.GetValue(VersionKey, "Upgraded", Nothing))
    End Sub

    ''' <summary>
    ''' With Upgraded already "yes", nothing is shown and nothing copied, even though an answer is
    ''' ready.
    ''' </summary>
    <Fact>
    Public Sub OldProjects_AlreadyUpgraded_AsksNothing()
        OldProjects()
        SetRegistry(VersionKey, "Upgraded", "yes")
        Answer(Click("No"))

        mustBeThereFiles()

        Assert.Empty(Shown)
        Assert.False(File.Exists(Path.Combine(Projects, "Old.MCQuiz")))
    End Sub

    ''' <summary>
    ''' The stale file must be gone afterwards. This shows the shared language tree is rebuilt
    ''' rather than written over file by file.
    ''' </summary>
    <Fact>
    Public Sub UpdateLanguageFiles_RebuildsTheSharedLanguageTree()
        Dim stale As String = Path.Combine(Home, "Common", "Tornenor", "language", "en", "stale.xml")
        Directory.CreateDirectory(Path.GetDirectoryName(stale))
        File.WriteAllText(stale, "stale")

        UpdateLanguageFiles()

        Assert.False(File.Exists(stale))
        For Each file As String In {"language/en/QResource.xml", "language/en/Resource.xml", "language/de/Resource.xml", "language/tr/QResource.xml", "language/es/QResource.xml", "List/Reserve2.mc"}
            ' VB names are case-insensitive, so the loop variable file hides System.IO.File. That
            ' is why the call is qualified as IO.File.
            Assert.True(IO.File.Exists(Path.Combine(Home, "Common", "Tornenor", file)), file)
        Next
        ' The written language files must match the embedded resources byte for byte, here for the
        ' English and Turkish quiz files.
        Assert.Equal(ResourceBytes("QResourceen"), File.ReadAllBytes(Path.Combine(Home, "Common", "Tornenor", "language", "en", "QResource.xml")))
        Assert.Equal(ResourceBytes("QResourcetr"), File.ReadAllBytes(Path.Combine(Home, "Common", "Tornenor", "language", "tr", "QResource.xml")))
    End Sub

    ''' <summary>
    ''' The user's templates folder must end up holding exactly the shipped file names. stale.html
    ''' is removed and the edited MCTemplate.html is overwritten with the shipped text.
    ''' </summary>
    <Fact>
    Public Sub UpdateTemplates_ReplacesTheUsersTemplatesWithTheShippedOnes()
        Dim templates As String = Path.Combine(Projects, "Templates")
        Directory.CreateDirectory(templates)
        File.WriteAllText(Path.Combine(templates, "stale.html"), "stale")
        File.WriteAllText(Path.Combine(templates, "MCTemplate.html"), "edited")

        UpdateTemplates()

        Assert.Equal(Directory.GetFiles(Path.Combine(AppContext.BaseDirectory, "QuizResources", "Templates")).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n),
                     Directory.GetFiles(templates).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        Assert.Equal(Shipped("MCTemplate.html"), File.ReadAllText(Path.Combine(templates, "MCTemplate.html")))
    End Sub

    <Fact>
    Public Sub TransferResourceFile_WritesOnlyBuiltInBackgrounds()
        Directory.CreateDirectory(Images)

        ' Only the file name counts: a name given with a folder part is written as bkground12.gif.
        ' bkground99.gif is expected to be written too, while an empty name and photo.gif write
        ' nothing.
        TransferResourceFile("Resources/Images/bkground12.gif")
        TransferResourceFile("bkground99.gif")
        TransferResourceFile("")
        TransferResourceFile("photo.gif")
        ' With customImage set, even a bkground name writes nothing, so the folder ends with just
        ' two files.
        customImage = True
        TransferResourceFile("bkground3.gif")

        Assert.Equal({"bkground12.gif", "bkground99.gif"}, Directory.GetFiles(Images).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        ' The written file must be real GIF data, not only carry the .gif extension.
        Using picture As Image = Image.FromFile(Path.Combine(Images, "bkground12.gif"))
            Assert.Equal(Imaging.ImageFormat.Gif, picture.RawFormat)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveLanguageFile_RemovesTheFileAndItsFolder_OnlyWhenTheFileIsThere()
        Dim french As String = Path.Combine(Home, "Langs", "French")
        Dim german As String = Path.Combine(Home, "Langs", "German")
        Directory.CreateDirectory(french)
        Directory.CreateDirectory(german)
        File.WriteAllText(Path.Combine(french, "fr.lng"), "fr")

        ' The French file exists, so it and its folder are removed. The German folder has no
        ' de.lng, so it must stay.
        RemoveLanguageFile(Path.Combine(french, "fr.lng"))
        RemoveLanguageFile(Path.Combine(german, "de.lng"))

        Assert.False(Directory.Exists(french))
        Assert.True(Directory.Exists(german))
    End Sub

    <Fact>
    Public Sub SaveTempFile_WithoutTheIEViewer_WritesTempHtmlForTheBrowser()
        ' Without the viewer flags the text is written unchanged to temp.html. No HTA is made, and
        ' both TempHTMLFile and SavedFileToLocation point at temp.html.
        SaveTempFile("<p>quiz</p> FULL=1;")

        Dim temp As String = Path.Combine(Projects, "temp.html")
        Assert.Equal("<p>quiz</p> FULL=1;", File.ReadAllText(temp).TrimEnd())
        Assert.False(File.Exists(Path.Combine(Projects, "index.hta")))
        Assert.Equal(temp, TempHTMLFile.Replace("\", "/"))
        Assert.Equal(TempHTMLFile, CurrentQuizObject.SavedFileToLocation)
    End Sub

    <Fact>
    Public Sub SaveTempFile_WithTheIEViewer_WritesTheHtaWithTitleAndFullOptions()
        MyBrowserIE = True
        ViewerSelected = True
        ' The markup is expected to be stripped for the HTA title, so "<b>Days</b> of the
        ' <i>Week</i>" becomes "Days of the Week".
        MCQuizObj.QuizTitle = "<b>Days</b> of the <i>Week</i>"

        SaveTempFile("<script>FULL=2; parent.framer1</script>")

        Dim hta As String = File.ReadAllText(Path.Combine(Projects, "index.hta"))
        Assert.Contains("<title>Days of the Week</title>", hta)
        Assert.Contains("maximize", hta)
        Assert.DoesNotContain("normal", hta)
        Assert.Contains("CAPTION='no'", hta)
        Assert.Contains("SYSMENU='no'", hta)
        ' FULL=2 yields a maximized window without caption or system menu. The page itself is
        ' rewritten with FULL=0 and "parent." removed, so "<script>FULL=2;
        ' parent.framer1</script>" becomes "<script>FULL=0; framer1</script>".
        Assert.Equal("<script>FULL=0; framer1</script>", File.ReadAllText(Path.Combine(Projects, "temp.html")).TrimEnd())
        Assert.Equal(Path.Combine(Projects, "index.hta"), TempHTMLFile.Replace("\", "/"))
        Assert.Equal(TempHTMLFile, CurrentQuizObject.SavedFileToLocation)
        ' One save with the viewer clears ViewerSelected, which is why the flag is set again
        ' before the FULL=1 case.
        Assert.False(ViewerSelected)

        ' FULL=1 maximizes but keeps the caption and system menu.
        ViewerSelected = True
        SaveTempFile("FULL=1;")
        hta = File.ReadAllText(Path.Combine(Projects, "index.hta"))
        Assert.Contains("maximize", hta)
        Assert.Contains("CAPTION='yes'", hta)
    End Sub

    <Fact>
    Public Sub Writers_PutTheirTextWhereEachMeans()
        Dim xml As String = Path.Combine(Home, "new.xml")
        Dim simple As String = Path.Combine(Home, "simple.txt")

        ' TrimEnd lets each file pass whether or not the writer adds a trailing line break.
        SaveTextTempFile("text")
        ' SaveXMLTempFile also returns the path it wrote, built with a backslash onto
        ' UserProjectsFolder.
        Assert.Equal(UserProjectsFolder & "\temp.xml", SaveXMLTempFile("<xml/>"))
        SaveNewXMLFile("<new/>", xml)
        SaveSimpleText("simple", simple)
        SaveTempPHPFile("<?php ?>")

        Assert.Equal("text", File.ReadAllText(Path.Combine(Projects, "temp.txt")).TrimEnd())
        Assert.Equal("<xml/>", File.ReadAllText(Path.Combine(Projects, "temp.xml")).TrimEnd())
        Assert.Equal("<new/>", File.ReadAllText(xml).TrimEnd())
        Assert.Equal("simple", File.ReadAllText(simple).TrimEnd())
        Assert.Equal("<?php ?>", File.ReadAllText(Path.Combine(Projects, "tempPHP.html")).TrimEnd())
        ' Of these writers, the PHP one is checked for recording its file in SavedFileToLocation.
        Assert.Equal(Path.Combine(Projects, "tempPHP.html"), CurrentQuizObject.SavedFileToLocation.Replace("\", "/"))
    End Sub

    <Fact>
    Public Sub SaveCodedTempFile_MakesTheTempFolderAndWritesUtf16()
        ' The Resources\Temp folder is not made beforehand, so the writer must create it.
        SaveCodedTempFile("Grüße")

        Dim temp As String = Path.Combine(Projects, "Resources", "Temp", "temp.html")
        Dim bytes As Byte() = File.ReadAllBytes(temp)
        ' A UTF-16 little-endian file starts with the byte-order mark FF FE, followed by "G" as
        ' the two bytes 71 and 0.
        Assert.Equal({&HFF, &HFE, Asc("G"), 0}, bytes.Take(4).Select(Function(b) CInt(b)))
        Assert.Equal("Grüße", File.ReadAllText(temp, Text.Encoding.Unicode).TrimEnd())
        Assert.Equal(temp, CurrentQuizObject.SavedFileToLocation.Replace("\", "/"))
    End Sub

    <Fact>
    Public Sub GetResourceFile_ReturnsATextResourceOfTheExe()
        Assert.Equal(Shipped("MCTemplate.html"), GetResourceFile("MCTemplate.html"))
    End Sub

    <Fact>
    Public Sub GetImageFromFile_ReturnsThePicture_OrMissingGifForAMissingOrLockedFile()
        ' A 5-wide missing.gif in the Images folder is the fallback picture. A 3-wide photo is the
        ' real one, so the width shows which was returned.
        Picture(Path.Combine(Images, "missing.gif"), 5)
        Dim photo As String = Picture(Path.Combine(Home, "photo.png"), 3)

        Assert.Equal(3, GetImageFromFile(photo).Width)
        Assert.Equal(5, GetImageFromFile(Path.Combine(Home, "none.png")).Width)
        ' With the file opened under FileShare.None, reading fails. The test expects an error
        ' message, answered OK, and then the fallback picture.
        Using File.Open(photo, FileMode.Open, FileAccess.Read, FileShare.None)
            Answer(Click("OK"))
            Assert.Equal(5, GetImageFromFile(photo).Width)
        End Using
        Assert.Contains(Shown, Function(text) text.StartsWith("There was an error while copying the image file"))
    End Sub

    <Fact>
    Public Sub MySoundFiles_WritesTheSounds()
        Dim sounds As String = Path.Combine(Projects, "Resources", "Sounds")
        Directory.CreateDirectory(sounds)

        ' MySoundFiles must report success and write all 33 sound files, each a RIFF wave file.
        Assert.True(MySoundFiles())

        Assert.Equal(33, Directory.GetFiles(sounds, "*.wav").Length)
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(sounds, "zish.wav")), 0, 4))
    End Sub

    <Fact>
    Public Sub OpenDialogs_ReturnTheChosenPathOrCancel()
        Dim quiz As String = Path.Combine(Projects, "Days.MCQuiz")
        File.WriteAllText(quiz, "quiz")

        Answer(Choose(quiz), Click("Cancel"))
        ' The open dialog returns the chosen path. A cancelled dialog returns the string "Cancel",
        ' not an empty string.
        Assert.Equal(quiz, OpenQuizCommonDialog("MCQuiz", "", 1, "", Projects))
        Assert.Equal("Cancel", OpenXMLCommonDialog("xml", "", 1, "", Projects))
        Assert.Contains("Quiz language files (*.xml)", Shown)
    End Sub

    <Fact>
    Public Sub SaveDialog_FilterFollowsSaveOptionZipperAndScorm_AndTheFolderIsRemembered()
        Dim exports As String = Path.Combine(Home, "Exports")
        Directory.CreateDirectory(exports)

        ' SaveOption 3 offers the MHT filter, and the chosen folder is stored in
        ' My.Settings.SaveToFolder.
        SaveOption = 3
        Answer(Choose(Path.Combine(exports, "Quiz.mht")))
        Assert.Equal(Path.Combine(exports, "Quiz.mht"), SaveQuizCommonDialog("html", "", 1, "Quiz.html", Projects, True))
        Assert.Contains("MHT files (*.mht)", Shown)
        Assert.Equal(exports, Global.MC_Quiz_Maker_Suite.My.Settings.SaveToFolder.Replace("\", "/"))

        ' An export opens in the remembered folder.
        SaveOption = 1
        Zipper = True
        Answer(Choose("Zipped.zip"))
        Assert.Equal(Path.Combine(exports, "Zipped.zip"), SaveQuizCommonDialog("html", "", 1, "Quiz.html", Projects, True))
        Assert.Contains("ZIP files (*.zip)", Shown)
        Assert.Contains("Quiz.zip", Shown)
        Assert.Equal(Path.Combine(exports, "Zipped.zip"), SCORMPath)

        ' SaveOption 4 with scorm set offers the ZIP filter again, which makes two ZIP entries in
        ' all. Cancel returns "Cancel".
        SaveOption = 4
        Zipper = False
        scorm = True
        Answer(Click("Cancel"))
        Assert.Equal("Cancel", SaveQuizCommonDialog("php", "", 1, "Quiz.php", Projects, True))
        Assert.Equal(2, Shown.Where(Function(text) text = "ZIP files (*.zip)").Count)
    End Sub

    <Fact>
    Public Sub SaveDialog_AsksBeforeReplacingAFile_InGermanForDe()
        Dim quiz As String = Path.Combine(Projects, "Days.MCQuiz")
        File.WriteAllText(quiz, "quiz")

        ' Choosing an existing file raises a replace question, and No gives "Cancel". With the
        ' "de" interface the question is in German, and Yes returns the path.
        Answer(Choose(quiz), Click("No"))
        Assert.Equal("Cancel", SaveQuizCommonDialog("MCQuiz", "", 1, "Days", Projects, True))
        Assert.Contains(quiz & " already exists." & vbNewLine & "Do you want to replace it?", Shown)

        LangChoiceInterface = "de"
        Answer(Choose(quiz), Click("Yes"))
        Assert.Equal(quiz, SaveQuizCommonDialog("MCQuiz", "", 1, "Days", Projects, True))
        Assert.Contains(quiz & " ist bereits vorhanden." & vbNewLine & "Möchten Sie sie ersetzen?", Shown)
    End Sub

    <Fact>
    Public Sub SaveDialog_AcceptsAQuizOnlyInTheProjectsFolder_AndFallsBackAfterTheThirdRefusal()
        Dim elsewhere As String = Path.Combine(Home, "Elsewhere", "Days.MCQuiz")
        Directory.CreateDirectory(Path.GetDirectoryName(elsewhere))
        Dim message As String = ResourcesManager.GetString("MessCatchAllSeven.Text")

        ' A quiz saved outside the projects folder is refused with the MessCatchAllSeven message,
        ' and the dialog opens again.
        Answer(Choose(elsewhere), Click("OK"), Choose(Path.Combine(Projects, "Days.MCQuiz")))
        Assert.Equal(Path.Combine(Projects, "Days.MCQuiz"), SaveQuizCommonDialog("MCQuiz", "", 1, "Days", Projects, True))
        Assert.Contains(message, Shown)

        Shown.Clear()
        ' After two refusals, a third choice of the same outside path is accepted.
        ' UserProjectsFolder must still be the Documents "My Quizzes" folder.
        Answer(Choose(elsewhere), Click("OK"), Choose(elsewhere), Click("OK"), Choose(elsewhere))
        Assert.Equal(elsewhere, SaveQuizCommonDialog("MCQuiz", "", 1, "Days", Projects, True))
        Assert.Equal(2, Shown.Where(Function(text) text = message).Count)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\My Quizzes", UserProjectsFolder)
    End Sub

End Class
