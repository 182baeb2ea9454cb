Imports System.Reflection
Imports Microsoft.Win32

''' <summary>The message forms, the e-book viewer and the registration re-check.</summary>
Public Class DialogTests
    Inherits ProgramTest

    ''' <summary>
    ''' Before each case the tests set the Upgraded value under this key to Nothing, so any value
    ''' found afterwards was written by the dialog under test.
    ''' </summary>
    Private Const VersionKey As String = "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version"

    ''' <summary>
    ''' Control.OnKeyUp is protected, so it is called through reflection. This raises the box's
    ''' KeyUp handlers as if the given keys had just been released, here Ctrl+V for a paste.
    ''' </summary>
    Private Shared Sub KeyUp(ByVal Box As TextBox, ByVal Keys As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, {New KeyEventArgs(Keys)})
    End Sub

    <Fact>
    Public Sub BigMessage_YesAndNoSetTheAnswer_AndTheTickedBoxRecordsTheUpgrade()
        SetRegistry(VersionKey, "Upgraded", Nothing)
        ' The handler ticks the box before pressing Yes, so the first run checks the ticked path,
        ' which writes Upgraded=yes.
        Answer(Sub(dialog)
                   CType(dialog, BigMessageForm).CheckBox1.Checked = True
                   Click("Yes")(dialog)
               End Sub)
        Using message As New BigMessageForm
            message.CheckBox1.Visible = True
            message.ShowDialog()
        End Using
        Assert.Equal("Multiple Choice Quiz Maker", Shown(0))
        ' And and Or here are the non-short-circuit Boolean operators. Assert.True(a And b) needs
        ' both flags True, and Assert.False(a Or b) at the second run needs both False.
        Assert.True(FeedBack And ShowEBook)
        Assert.Equal("yes", Registry.GetValue(VersionKey, "Upgraded", Nothing))

        ' The second dialog leaves the check box hidden and is answered No, so no upgrade value
        ' may appear.
        SetRegistry(VersionKey, "Upgraded", Nothing)
        Answer(Click("No"))
        Using message As New BigMessageForm
            message.ShowDialog()
        End Using
        Assert.False(FeedBack Or ShowEBook)
        Assert.Null(Registry.GetValue(VersionKey, "Upgraded", Nothing))
    End Sub

    <Fact>
    Public Sub EBookWarning_Yes_OpensTheViewerOnTheEBooksIndex()
        EBookPath = Path.Combine(Home, "MyBook.exe")
        EBookCollectionSave = True
        ' The second handler closes the viewer that Yes is expected to open.
        Answer(Click("Yes"), Sub(viewer) viewer.Close())

        Using warning As New MessageFormWarning
            warning.ShowDialog()
        End Using

        Assert.Contains(Shown, Function(text) text.StartsWith("Your EBook has been successfully created") AndAlso text.Contains(Path.Combine(Home, "MyBook.exe")))
        Assert.Equal("EBook", Shown.Last())
        ' Yes replaces the path of the built e-book with the index page of the e-book folder under
        ' UserProjectsFolder, so MyBook.exe gives way to ...\Resources\MyEBook\index.html.
        Assert.Equal(UserProjectsFolder & "\Resources\MyEBook\index.html", EBookPath)
        Assert.True(FeedBack And ShowEBook)
    End Sub

    <Fact>
    Public Sub EBookWarning_No_AndTheSecurityNote_InGermanForDe()
        LangChoiceInterface = "de"
        ShowEBook = True
        ' The security-note button raises a further message, answered by the OK handler. No then
        ' closes the warning, and both flags must end False.
        Answer(Sub(warning)
                   Click("Über mögliche Sicherheitswarnungen?")(warning)
                   Click("No")(warning)
               End Sub, Click("OK"))

        Using warning As New MessageFormWarning
            warning.ShowDialog()
        End Using

        Assert.Contains(Shown, Function(text) text.StartsWith("Ihr EBook wurde erfolgreich"))
        Assert.Contains(Shown, Function(text) text.StartsWith("Zur Zeit erleben wir einen deutlichen Anstieg"))
        Assert.False(FeedBack Or ShowEBook)
    End Sub

    <Fact>
    Public Sub Registration_OpensWithTheRecheckText_AndRefusesAnUnknownOrderNumber()
        ' With mailSent at 0 the form is expected to open in its re-check state, with the apology
        ' text and only the first code box showing.
        Global.MC_Quiz_Maker_Suite.My.Settings.mailSent = 0
        Using registration As New Form56
            registration.Show()
            Assert.StartsWith("Our sincere apologies", registration.Label1.Text)
            Assert.False(registration.Text4.Visible Or registration.Text5.Visible Or registration.User.Visible)

            ' A nine-digit number that matches no order shows Label5 and leaves reCheck False.
            registration.Text3.Text = "123456789"
            registration.Command1.PerformClick()

            Assert.True(registration.Label5.Visible)
            Assert.False(reCheck)
        End Using
    End Sub

    <Fact>
    Public Sub Registration_PasteHandlers_SplitAPastedCodeOverTheBoxes()
        Using registration As New Form56
            registration.Show()

            ' A whole code pasted into the second box is split into blocks of four, four and the
            ' rest. "ABCD1234X" becomes "ABCD", "1234" and "X".
            registration.Text4.Text = "ABCD1234X"
            KeyUp(registration.Text4, Keys.Control Or Keys.V)
            Assert.Equal({"ABCD", "1234", "X"}, {registration.Text3.Text, registration.Text4.Text, registration.Text5.Text})

            ' Dashes in a pasted code are dropped before the split, so "WXYZ-5678-Q" fills the
            ' boxes like "WXYZ5678Q". The third box has the same paste handling.
            registration.Text5.Text = "WXYZ-5678-Q"
            KeyUp(registration.Text5, Keys.Control Or Keys.V)
            Assert.Equal({"WXYZ", "5678", "Q"}, {registration.Text3.Text, registration.Text4.Text, registration.Text5.Text})
        End Using
    End Sub

    <Fact>
    Public Sub Registration_Copy_PutsTheSelectedOrderNumberOnTheClipboard()
        Using registration As New Form56
            registration.Show()
            ' The clipboard is emptied first, so the text read back can only have come from the
            ' Copy menu.
            Clipboard.Clear()
            registration.Text3.Text = "123456789"
            registration.ActiveControl = registration.Text3
            registration.Text3.SelectAll()

            registration.mnuCopy.PerformClick()

            Assert.Equal("123456789", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub Registration_ExamineEntries_RefusesASerialThatFailsItsRules()
        Const RegistrationKey As String = "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\MC Quiz Maker Global\Version"
        Using registration As New Form56
            ' With no stored Regkey at all, the serial is refused.
            SetRegistry(RegistrationKey, "Regkey", Nothing)
            Assert.False(registration.ExamineEntries("AAAAA-BBBBB-CCCCC", "me@example.com"))

            ' This stored value meets the first two rules and fails the third.
            SetRegistry(RegistrationKey, "Regkey", "abcd5fghij3lmnop")
            Assert.False(registration.ExamineEntries("AAAAA-BBBBB-CCCCC", "me@example.com"))
        End Using
    End Sub

End Class
