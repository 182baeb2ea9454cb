''' <summary>The main window's toolbar, menus and helpers, clicked as a user clicks them.</summary>
Public Class MainWindowTests
    Inherits ProgramTest

    Private ReadOnly Window As New RecordingWindow

    ''' <summary>
    ''' The window is disposed before the base class stops its dialog timers, puts back registry
    ''' values and deletes the temporary home.
    ''' </summary>
    Public Overrides Sub Dispose()
        Window.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the window and turns the view hook into one that gives the quiz a count of 2 and sets
    ''' ReleaseMe, for tests that reach the browser menu after a view.
    ''' </summary>
    Private Sub Open()
        Window.Show()
        Window.BeforeView = Sub()
                                MCQuizObj.Count = 2
                                ReleaseMe = True
                            End Sub
    End Sub

    ''' <summary>
    ''' Builds a dialog answer in three steps. It records the boxes as they opened, as a string of
    ''' 1s and 0s in box order. It then sets the first Choose.Length boxes and clicks OK. A Choose
    ''' shorter than the box list leaves the remaining boxes as they opened.
    ''' </summary>
    Private Function ChosenBoxes(ByVal Boxes As Func(Of Form, CheckBox()), ByVal Choose As Boolean()) As Action(Of Form)
        Return Sub(dialog)
                   ' This string is added after what Answer recorded for the dialog, so
                   ' Shown.Last() in the tests is the boxes' opening state. For example, checked,
                   ' checked, unchecked gives "110".
                   Shown.Add(String.Join("", Boxes(dialog).Select(Function(b) If(b.Checked, "1", "0"))))
                   For i As Integer = 0 To Choose.Length - 1
                       Boxes(dialog)(i).Checked = Choose(i)
                   Next
                   Click("OK")(dialog)
               End Sub
    End Function

    ''' <summary>
    ''' Position i of the returned array is CheckBox(i + 1), so character i of the recorded string
    ''' belongs to that box; the cast throws if another form is answered.
    ''' </summary>
    Private Shared Function FeedbackBoxes(ByVal Dialog As Form) As CheckBox()
        Dim d As QuizFeedbackOptions = CType(Dialog, QuizFeedbackOptions)
        Return {d.CheckBox1, d.CheckBox2, d.CheckBox3, d.CheckBox4, d.CheckBox5, d.CheckBox6, d.CheckBox7}
    End Function

    ''' <summary>
    ''' There are fourteen presses but ten expected calls, so four of the positions add no hook
    ''' call. scorm and Zipper start True so that clearing them shows.
    ''' </summary>
    <Fact>
    Public Sub Toolbar_EachButtonReachesItsHook_AndClearsScormAndZipper()
        Window.Show()
        scorm = True
        Zipper = True

        For Each index As Integer In {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13}
            Window.Press(index)
        Next

        Assert.Equal({"OpenQuiz", "SaveQuiz", "First", "Previous", "Next", "Last", "AddAnswer", "AddImage", "DeleteQuestion", "ViewBefore"}, Window.Calls)
        Assert.False(scorm Or Zipper)
        ' The quiz holds no question, so View only sets ReleaseMe for the next click.
        Assert.True(ReleaseMe)
    End Sub

    ''' <summary>
    ''' Both Save and View should stop at the placeholder user name with a message and call no hook.
    ''' The first message comes in English; the second comes in German once LangChoiceInterface is
    ''' "de".
    ''' </summary>
    <Fact>
    Public Sub SaveAndView_RefuseTheUnsetQrmUserName_InGermanForDe()
        Window.Show()
        DataBaseSaveOption = True
        DataBaseUserName = "myusername"

        ' Two answers are queued at once because each of the two presses opens one message box,
        ' and Answer hands them out in order.
        Answer(Click("OK"), Click("OK"))
        Window.Press(1)
        LangChoiceInterface = "de"
        Window.Press(13)

        Assert.Empty(Window.Calls)
        Assert.Contains("The QRM Data Base name Is Not valid, please check your entry!", Shown)
        Assert.Contains("Der QRM-Databasename ist ungültig, bitte überprüfen Sie Ihren Eintrag!", Shown)
    End Sub

    ''' <summary>
    ''' The test presses View three times. The first click only sets ReleaseMe. The second runs the
    ''' job, setting BackGroundWorkerSuccess without calling ViewAfter. The third opens
    ''' SavedFileToLocation in the registered browser and calls ViewAfter.
    ''' </summary>
    <Fact>
    Public Sub View_WaitsForAReleasedQuizAndTheLastJob_ThenOpensTheSavedFileInTheDefaultBrowser()
        RegisterBrowser()
        ' The script is registered before FindDefaultBrowser, so the lookup finds it.
        FindDefaultBrowser()
        Window.Show()
        MCQuizObj.Count = 2
        CurrentQuizObject.SavedFileToLocation = UserProjectsFolder & "\quiz.html"

        Window.Press(13)
        Assert.True(ReleaseMe)
        Window.Press(13)
        Assert.True(BackGroundWorkerSuccess)
        Assert.DoesNotContain("ViewAfter", Window.Calls)
        Window.Press(13)

        ' The script logs each argument in brackets, so a launch with only the file gives
        ' "[...\quiz.html]".
        Assert.Equal({"[" & UserProjectsFolder & "\quiz.html]"}, Launched())
        Assert.Equal(UserProjectsFolder & "\quiz.html", TempHTMLFile)
        Assert.Equal("ViewAfter", Window.Calls.Last())
        Assert.True(MyBrowserIE And ViewerSelected)
    End Sub

    ''' <summary>
    ''' One script stands in for every browser, so each launch is told apart only by its argument
    ''' prefix: "-nohome" for Internet Explorer, "-url" for Firefox and Chrome, and none for the
    ''' default.
    ''' </summary>
    <Fact>
    Public Sub BrowserMenu_HasAnItemPerBrowserSet_EachLaunchedWithItsPattern()
        Dim browser As String = RegisterBrowser()
        FindDefaultBrowser()
        IEBrowser = browser
        FireFoxBrowser = browser
        ChromeBrowser = browser
        Open()
        TempHTMLFile = UserProjectsFolder & "\temp.html"
        Dim page As String = "[" & TempHTMLFile & "]"
        Dim items As Menu.MenuItemCollection = Window.cMnuBrowsers.MenuItems

        Assert.Equal({"Default Browser", "Internet Explorer", "Firefox", "Chrome"}, items.Cast(Of MenuItem).Select(Function(m) m.Text))
        For Each menuItem As MenuItem In items
            menuItem.PerformClick()
        Next

        ' Each click starts its own process, and the four log lines can arrive in any order, so
        ' both sides are sorted; Launched(4) waits until four lines are there.
        Assert.Equal({page, "[-nohome]" & page, "[-url]" & page, "[-url]" & page}.OrderBy(Function(l) l), Launched(4).OrderBy(Function(l) l))
        Assert.True(ViewerSelected)
    End Sub

    ''' <summary>
    ''' With EDGEBrowser set, a "Microsoft Edge" item is expected; Single fails if it is missing or
    ''' doubled, and clicking it should launch the Internet Explorer path with "-nohome".
    ''' </summary>
    <Fact>
    Public Sub BrowserMenu_Edge_FallsBackToInternetExplorer()
        IEBrowser = RegisterBrowser()
        EDGEBrowser = True
        Open()
        TempHTMLFile = Path.Combine(Home, "temp.html")

        Window.cMnuBrowsers.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text = "Microsoft Edge").PerformClick()

        Assert.Equal({"[-nohome][" & TempHTMLFile & "]"}, Launched())
    End Sub

    ''' <summary>
    ''' The log keeps growing across the three calls, so Launched(n) waits for n lines in total and
    ''' Last() takes the newest one.
    ''' </summary>
    <Fact>
    Public Sub GetMeAfterSave_OpensTheSavedFile_TheScormIndexOrTheMht()
        RegisterBrowser()
        FindDefaultBrowser()
        Window.Show()
        CurrentQuizObject.SavedFileToLocation = UserProjectsFolder & "\saved.html"

        Assert.Null(Window.GetMeAfterSave())
        Assert.Equal({"[" & UserProjectsFolder & "\saved.html]"}, Launched(1))
        scorm = True
        Window.GetMeAfterSave()
        Assert.Equal("[" & UserTempFolder & "\FTPUpload\index.html]", Launched(2).Last())
        ' scorm is still True here, so the expected temp.mht shows SaveOption 3 taking precedence
        ' over the SCORM index.
        SaveOption = 3
        Window.GetMeAfterSave()
        Assert.Equal("[" & UserTempFolder & "\temp.mht]", Launched(3).Last())
    End Sub

    ''' <summary>
    ''' No browser is registered or looked up here, so opening the saved file is expected to fail
    ''' with a message box, answered with OK.
    ''' </summary>
    <Fact>
    Public Sub GetMeAfterSave_WithoutABrowser_ShowsItsMessage()
        Window.Show()
        Answer(Click("OK"))

        Assert.Null(Window.GetMeAfterSave())

        Assert.Contains("Error Saving Quiz File", Shown)
    End Sub

    <Fact>
    Public Sub FeedbackOptions_VisibleItem_ShowsTheFlagsAndAppliesTheBoxes()
        Window.Show()
        MultipleAnswers = True
        RemoveCalculateResultsButton = True
        Global.MC_Quiz_Maker_Suite.My.Settings.scoreEnd = True
        Answer(ChosenBoxes(AddressOf FeedbackBoxes, {True, False, True, False, True, False, False}))

        Window.Item("MenuItem25").PerformClick()

        ' Boxes 2, 3 and 6 are the inverse of ShowCorrectAnswer, QuizFeedback and QuizCloseButton.
        Assert.Equal("1101011", Shown.Last())
        ' FeedbackChoices is the first four boxes as 1 or 0 joined by dots.
        Assert.Equal("1.0.1.0", MCQuizObj.FeedbackChoices)
        Assert.Equal("0.0.0", MCQuizObj.TemplateVersion)
        Assert.True(MultipleAnswers And HideQuestionHints And MCQuizObj.ShowCorrectAnswer And QuizCloseButton)
        Assert.False(RemoveCalculateResultsButton Or MCQuizObj.QuizFeedback Or scoreEnd)
        Assert.True(Window.Item("mnuIHideImmediateFeedbackYes").Checked And Window.Item("mnuIShowCorrectAnswerYes").Checked)
        Assert.False(Window.Item("mnuIHideImmediateFeedbackNo").Checked Or Window.Item("mnuIShowCorrectAnswerNo").Checked)
        Assert.False(Global.MC_Quiz_Maker_Suite.My.Settings.scoreEnd)
    End Sub

    <Fact>
    Public Sub FeedbackOptions_HiddenItem_AppliesTheBoxesButLeavesScoreEnd()
        Window.Show()
        Global.MC_Quiz_Maker_Suite.My.Settings.scoreEnd = True
        QuizCloseButton = True
        MCQuizObj.ShowCorrectAnswer = True
        Answer(ChosenBoxes(AddressOf FeedbackBoxes, {False, True, False, True, False, True}))

        Window.Item("mnuIQuizFeedbackOptions").PerformClick()

        Assert.Equal("0000000", Shown.Last())
        Assert.Equal("0.1.0.1", MCQuizObj.FeedbackChoices)
        ' Boxes 2 and 6 were checked, and because they are inverted, ShowCorrectAnswer and
        ' QuizCloseButton come out False.
        Assert.False(MCQuizObj.ShowCorrectAnswer Or QuizCloseButton)
        Assert.True(MCQuizObj.QuizFeedback And RemoveCalculateResultsButton)
        Assert.True(Window.Item("mnuIShowCorrectAnswerNo").Checked)
        ' The hidden item leaves the scoreEnd setting as it was, unlike MenuItem25.
        Assert.True(Global.MC_Quiz_Maker_Suite.My.Settings.scoreEnd)
    End Sub

    ''' <summary>
    ''' Settings start as True, False, True, so the dialog should open as "101" before the boxes are
    ''' set to False, True, False.
    ''' </summary>
    <Fact>
    Public Sub Weighting_ShowsTheThreeSettingsAndStoresWhatIsSet()
        Window.Show()
        With Global.MC_Quiz_Maker_Suite.My.Settings
            .QweightQ = True
            .AweightA = False
            .conResponsecon = True
        End With
        Answer(ChosenBoxes(Function(d) {CType(d, WeightSettings).CheckBox1, CType(d, WeightSettings).CheckBox2, CType(d, WeightSettings).CheckBox3}, {False, True, False}))

        Window.Item("QAWeighting").PerformClick()

        Assert.Equal("101", Shown.Last())
        ' Reload rereads the stored settings, so the check that follows shows the values were
        ' saved, not only set in memory.
        Global.MC_Quiz_Maker_Suite.My.Settings.Reload()
        With Global.MC_Quiz_Maker_Suite.My.Settings
            Assert.Equal({False, True, False}, { .QweightQ, .AweightA, .conResponsecon})
        End With
    End Sub

    ''' <summary>
    ''' The login page is expected to be main_login.php in the same folder as LocalHostLocation.
    ''' </summary>
    <Fact>
    Public Sub QrmLogin_OpensTheLocalLoginPage_OnlyWhenALocalHostIsSet()
        ' Under Mono nothing opens a web address here, so the local host is a page of this
        ' machine that runs: a script that records that it was opened.
        Dim login As String = Path.Combine(Home, "main_login.php")
        ' The script appends "opened" to the same log that Launched reads, so Launched can wait
        ' for it.
        File.WriteAllText(login, "#!/bin/sh" & vbLf & "echo opened >> """ & Path.Combine(Home, "browser.log") & """" & vbLf)
        ' The script must be executable for the click to run it.
        Process.Start("chmod", "+x """ & login & """").WaitForExit()
        Window.Show()
        Global.MC_Quiz_Maker_Suite.My.Settings.LocalHostLocation = Path.Combine(Home, "getresults.php")

        Global.MC_Quiz_Maker_Suite.My.Settings.LocalHostSet = False
        ' With LocalHostSet False, the click is expected to throw and open nothing; Launched(0)
        ' returns without waiting.
        Assert.ThrowsAny(Of ComponentModel.Win32Exception)(Sub() Window.Item("MnuImport").PerformClick())
        Assert.Empty(Launched(0))
        Global.MC_Quiz_Maker_Suite.My.Settings.LocalHostSet = True
        Window.Item("MnuImport").PerformClick()

        Assert.Equal({"opened"}, Launched())
    End Sub

    <Fact>
    Public Sub QuizImport_ReachesItsHook()
        Window.Show()

        Window.Item("MenuIQuizImport").PerformClick()

        Assert.Equal({"QuizImport"}, Window.Calls)
    End Sub

    ''' <summary>
    ''' The Finally block puts back the thread's UI culture, so later tests on this thread start as
    ''' before.
    ''' </summary>
    <Fact>
    Public Sub SetUICulture_SetsAKnownCulture_AndReportsAnUnknownOne()
        Dim before As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            Window.SetUICulture("de")
            Assert.Equal("de", Threading.Thread.CurrentThread.CurrentUICulture.Name)

            Answer(Click("OK"))
            ' An unknown name should leave "de" in place and show a message answered with OK.
            Window.SetUICulture("no-such-culture")
            Assert.Equal("de", Threading.Thread.CurrentThread.CurrentUICulture.Name)
            Assert.Contains(Shown, Function(text) text.StartsWith("German unfortunately isn't supported."))
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = before
        End Try
    End Sub

    ''' <summary>
    ''' OwnButton derives from Button rather than directly from ButtonBase, so it must keep
    ''' FlatStyle.Standard.
    ''' </summary>
    Private Class OwnButton
        Inherits Button
    End Class

    <Fact>
    Public Sub FormatForWinXP_SetsSystemStyleOnDirectButtonBases_Only()
        ' inner sits inside a panel, so it checks that only the form's own controls are changed.
        Dim form As New Form, button As New Button, radio As New RadioButton, own As New OwnButton, inner As New Button
        Dim panel As New Panel
        panel.Controls.Add(inner)
        form.Controls.AddRange({button, radio, own, panel})

        BaseForm.FormatForWinXP(form)

        Assert.Equal({FlatStyle.System, FlatStyle.System, FlatStyle.Standard, FlatStyle.Standard}, {button.FlatStyle, radio.FlatStyle, own.FlatStyle, inner.FlatStyle})
    End Sub

End Class
