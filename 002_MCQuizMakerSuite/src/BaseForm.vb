' Provides the base window for a multiple-choice quiz editor. It builds a browser-choice context
' menu from configured browser paths, routes toolbar clicks to Overridable hooks that derived
' forms fill in, and opens the generated quiz HTML in a browser. BuildBrowserMenu runs on Load and
' fills the BrowserIndices table of labels and Browser objects, which broBrowser_Click later
' searches by menu text. Both preview paths first call ViewQuizButtonBefore, then read shared
' state (MCQuizObj.Count, ReleaseMe, BackGroundWorkerSuccess, TempHTMLFile) to decide whether to
' launch and what to launch. The two feedback-option handlers copy shared flags into dialog
' checkboxes, copy the results back, and encode four of them into MCQuizObj.FeedbackChoices.
Imports System.Web
Imports EBookCreator
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Globalization


''' <summary>
''' The quiz actions themselves are empty Overridable hooks here, so a derived form decides what
''' Open, Save, navigation and View do; this class supplies the toolbar, menu and browser wiring
''' that calls them.
''' </summary>
Public Class BaseForm

    ''' <summary>
    ''' There is one Browser per browser menu row. Each stays Nothing unless its configured path was
    ''' non-empty when BuildBrowserMenu ran. m_DefaultBrowser is also used directly by the View Quiz
    ''' toolbar case and by GetMeAfterSave.
    ''' </summary>
    Private m_DefaultBrowser As Browser
    Private m_IEBrowser As Browser
    Private m_Netscape4xBrowser As Browser
    Private m_Netscape67xBrowser As Browser
    Private m_FireFoxBrowser As Browser
    Private m_MozillaBrowser As Browser
    Private m_Netscape9Browser As Browser
    Private m_OperaBrowser As Browser
    Private m_SafariBrowser As Browser
    Private m_ChromeBrowser As Browser

    ''' <summary>
    ''' The UI culture is set from LangChoice before InitializeComponent because the designer code
    ''' loads localized resources using the current UI culture. Setting it afterwards would leave
    ''' the controls in the previous language.
    ''' </summary>
    Public Sub New()
        MyBase.New()


        ' Set current UI to selected Language. 
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(LangChoice)


        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub BaseForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' This builds the browser menu on every load; broBrowser_Click depends on the BrowserIndices
    ''' table that it fills.
    ''' </summary>
    Private Sub BaseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BuildBrowserMenu()
    End Sub

    ''' <summary>
    ''' Switches button controls to FlatStyle.System so the operating system draws them with its own
    ''' visual style.
    ''' </summary>
    Public Shared Sub FormatForWinXP(ByVal theControl As Control)
        For Each c As Control In theControl.Controls
            ' The check compares the immediate base type exactly, so only classes deriving
            ' directly from ButtonBase are restyled; a class deriving from Button, for example, is
            ' skipped.
            If c.GetType.BaseType Is GetType(ButtonBase) Then
                CType(c, ButtonBase).FlatStyle = FlatStyle.System
                ' Recursion only descends into the children of a matched button; buttons nested
                ' inside panels or group boxes are not reached by this loop.
                If c.Controls.Count > 0 Then FormatForWinXP(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' After ReDim this is a 10 by 2 table. Column 0 holds the menu label and column 1 holds the
    ''' Browser. Each browser type owns a fixed row (0 default, 1 Internet Explorer, 2 Netscape 4.x
    ''' or Edge, 3 Netscape 6/7, 4 Firefox, 5 Mozilla, 6 Netscape, 7 Opera, 8 Chrome, 9 Safari).
    ''' </summary>
    Private BrowserIndices(,) As Object


    ''' <summary>
    ''' Adds one menu item per configured browser path, in the order of the blocks below, and
    ''' records its label and Browser in the same row of BrowserIndices. ReDim discards any earlier
    ''' contents, so rows for browsers with an empty path stay Nothing.
    ''' </summary>
    Public Sub BuildBrowserMenu()

        'Build Browser Selection Menu
        ' Redim Browser Indices Array
        ReDim BrowserIndices(9, 1)

        'Control Browsermenu items
        Dim NewBrowserMenuItem As MenuItem

        ' The default entry is marked DefaultItem, so it is drawn bold as the menu's default
        ' choice.
        If Not DefaultBrowser = "" Then
            NewBrowserMenuItem = NewMenuItem()
            BrowserIndices(0, 0) = "Default Browser"
            NewBrowserMenuItem.Text = BrowserIndices(0, 0)
            NewBrowserMenuItem.DefaultItem = True
            NewBrowserMenuItem.Visible = True
            m_DefaultBrowser = New Browser(DefaultBrowser)
            ' The checks are case-insensitive substring tests on the default browser path, and the
            ' first match wins. For example, a path containing "FireFox.exe" matches "firefox" and
            ' gets the pattern with the -url switch.
            If InStr(DefaultBrowser, "firefox", CompareMethod.Text) > 0 Then
                m_DefaultBrowser.LaunchPattern = "exe -url ""location"""
            ElseIf InStr(DefaultBrowser, "ieexplore", CompareMethod.Text) > 0 Then
                m_DefaultBrowser.LaunchPattern = "exe -nohome ""location"""
            ElseIf InStr(DefaultBrowser, "netscp", CompareMethod.Text) > 0 Then
                m_DefaultBrowser.LaunchPattern = "exe -url ""location"""
            ElseIf InStr(DefaultBrowser, "netscp6", CompareMethod.Text) > 0 Then
                m_DefaultBrowser.LaunchPattern = "exe -url ""location"""
            ElseIf InStr(DefaultBrowser, "netscape", CompareMethod.Text) > 0 Then
                m_DefaultBrowser.LaunchPattern = "exe -url ""location"""
            ElseIf InStr(DefaultBrowser, "mozilla", CompareMethod.Text) > 0 Then
                m_DefaultBrowser.LaunchPattern = "exe -url ""location"""
            ElseIf InStr(DefaultBrowser, "opera", CompareMethod.Text) > 0 Then
                m_DefaultBrowser.LaunchPattern = "exe -url ""location"""
            ElseIf InStr(DefaultBrowser, "chrome", CompareMethod.Text) > 0 Then
                m_DefaultBrowser.LaunchPattern = "exe -url ""location"""
            Else
                ' A path that matches none of the names gets a pattern with no command-line switch
                ' before the location.
                m_DefaultBrowser.LaunchPattern = "exe ""location"""

            End If

            BrowserIndices(0, 1) = m_DefaultBrowser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            ' Every browser item shares this one handler, which tells the items apart only by
            ' their Text, so labels must stay unique and must match the strings stored in column
            ' 0.
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

        ' Row 1 is also the fallback that broBrowser_Click launches when starting Edge fails or is
        ' skipped. That fallback assumes this row was filled.
        If Not IEBrowser = "" Then
            NewBrowserMenuItem = NewMenuItem()
            BrowserIndices(1, 0) = "Internet Explorer"
            NewBrowserMenuItem.Text = BrowserIndices(1, 0)
            m_IEBrowser = New Browser(IEBrowser)
            m_IEBrowser.LaunchPattern = "exe -nohome ""location"""
            BrowserIndices(1, 1) = m_IEBrowser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

        ' When EDGEBrowser is True this row is labelled "Microsoft Edge" and is added even if
        ' Netscape4xBrowser is empty. broBrowser_Click intercepts that label before its table
        ' lookup, so the Browser built here is not launched for it.
        If Not Netscape4xBrowser = "" Or EDGEBrowser = True Then
            NewBrowserMenuItem = NewMenuItem()
            If EDGEBrowser = True Then
                BrowserIndices(2, 0) = "Microsoft Edge"
            Else
                BrowserIndices(2, 0) = "Netscape 4.x"
            End If
            NewBrowserMenuItem.Text = BrowserIndices(2, 0)
            m_Netscape4xBrowser = New Browser(Netscape4xBrowser)
            m_Netscape4xBrowser.LaunchPattern = "exe -url ""location"""
            BrowserIndices(2, 1) = m_Netscape4xBrowser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

        If Not Netscape67xBrowser = "" Then
            NewBrowserMenuItem = NewMenuItem()
            BrowserIndices(3, 0) = "Netscape 6/7"
            NewBrowserMenuItem.Text = BrowserIndices(3, 0)
            m_Netscape67xBrowser = New Browser(Netscape67xBrowser)
            m_Netscape67xBrowser.LaunchPattern = "exe -url ""location"""
            BrowserIndices(3, 1) = m_Netscape67xBrowser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

        If Not FireFoxBrowser = "" Then
            NewBrowserMenuItem = NewMenuItem()
            BrowserIndices(4, 0) = "Firefox"
            NewBrowserMenuItem.Text = BrowserIndices(4, 0)
            m_FireFoxBrowser = New Browser(FireFoxBrowser)
            m_FireFoxBrowser.LaunchPattern = "exe -url ""location"""
            BrowserIndices(4, 1) = m_FireFoxBrowser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

        If Not MozillaBrowser = "" Then
            NewBrowserMenuItem = NewMenuItem()
            BrowserIndices(5, 0) = "Mozilla"
            NewBrowserMenuItem.Text = BrowserIndices(5, 0)
            m_MozillaBrowser = New Browser(MozillaBrowser)
            m_MozillaBrowser.LaunchPattern = "exe -url ""location"""
            BrowserIndices(5, 1) = m_MozillaBrowser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

        If Not Netscape9Browser = "" Then
            NewBrowserMenuItem = NewMenuItem()
            BrowserIndices(6, 0) = "Netscape"
            NewBrowserMenuItem.Text = BrowserIndices(6, 0)
            m_Netscape9Browser = New Browser(Netscape9Browser)
            m_Netscape9Browser.LaunchPattern = "exe -url ""location"""
            BrowserIndices(6, 1) = m_Netscape9Browser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

        If Not OperaBrowser = "" Then
            NewBrowserMenuItem = NewMenuItem()
            BrowserIndices(7, 0) = "Opera"
            NewBrowserMenuItem.Text = BrowserIndices(7, 0)
            m_OperaBrowser = New Browser(OperaBrowser)
            m_OperaBrowser.LaunchPattern = "exe -url ""location"""
            BrowserIndices(7, 1) = m_OperaBrowser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

        If Not ChromeBrowser = "" Then
            NewBrowserMenuItem = NewMenuItem()
            BrowserIndices(8, 0) = "Chrome"
            NewBrowserMenuItem.Text = BrowserIndices(8, 0)
            m_ChromeBrowser = New Browser(ChromeBrowser)
            m_ChromeBrowser.LaunchPattern = "exe -url ""location"""
            BrowserIndices(8, 1) = m_ChromeBrowser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

        ' Safari is added after Chrome although it has the higher row number; the menu order
        ' follows the order of these blocks, not the row numbers.
        If Not SafariBrowser = "" Then
            NewBrowserMenuItem = NewMenuItem()
            BrowserIndices(9, 0) = "Safari"
            NewBrowserMenuItem.Text = BrowserIndices(9, 0)
            m_SafariBrowser = New Browser(SafariBrowser)
            m_SafariBrowser.LaunchPattern = "exe -url ""location"""
            BrowserIndices(9, 1) = m_SafariBrowser
            cMnuBrowsers.MenuItems.Add(NewBrowserMenuItem)
            AddHandler NewBrowserMenuItem.Click, AddressOf broBrowser_Click
        End If

    End Sub

    Private Function NewMenuItem() As MenuItem
        Return New MenuItem()
    End Function

    ''' <summary>
    ''' Handles a pick from the browser menu. It calls the ViewQuizButtonBefore hook to prepare the
    ''' preview, and only launches when the hook leaves MCQuizObj.Count other than -1 and ReleaseMe
    ''' True. Edge entries are handled first; every other pick is resolved by matching the item text
    ''' against column 0 of BrowserIndices.
    ''' </summary>
    Private Sub broBrowser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnuItem As MenuItem
        Dim index As Integer

        mnuItem = CType(sender, MenuItem)

        MyBrowserIE = False
        If InStr(mnuItem.Text, "Internet Explorer") <> 0 Then
            MyBrowserIE = False
        End If

        ' ViewerSelected is set before the hook runs, so the derived ViewQuizButtonBefore can see
        ' that the preview came from a viewer pick.
        ViewerSelected = True


        'Call ViewQuiz function
        ViewQuizButtonBefore()

        ' Count = -1 or ReleaseMe = False means the hook did not produce a viewable quiz, and in
        ' that case no browser starts.
        If Not (MCQuizObj.Count = -1 Or ReleaseMe = False) AndAlso TypeOf sender Is MenuItem Then
            ' The Edge shell target is tried only while m_ProgramType is below 3. In any other
            ' case, or if Process.Start throws, the Internet Explorer Browser in row 1 opens
            ' TempHTMLFile instead.
            If DefaultBrowser = "Edge" And mnuItem.Text = "Default Browser" Then
                Try
                    If m_ProgramType < 3 Then
                        Diagnostics.Process.Start("shell:Appsfolder\Microsoft.MicrosoftEdge_8wekyb3d8bbwe!MicrosoftEdge", TempHTMLFile)
                        Exit Sub
                    End If
                Catch ex As Exception
                    CType(BrowserIndices(1, 1), Browser).Launch(TempHTMLFile)
                    Exit Sub
                End Try
                CType(BrowserIndices(1, 1), Browser).Launch(TempHTMLFile)
                Exit Sub
            End If
            ' This handles the row 2 label that BuildBrowserMenu uses when EDGEBrowser is True,
            ' with the same shell-then-row-1 logic as the default Edge case.
            If mnuItem.Text = "Microsoft Edge" Then
                Try
                    If m_ProgramType < 3 Then
                        Diagnostics.Process.Start("shell:Appsfolder\Microsoft.MicrosoftEdge_8wekyb3d8bbwe!MicrosoftEdge", TempHTMLFile)
                        Exit Sub
                    End If
                Catch ex As Exception
                    CType(BrowserIndices(1, 1), Browser).Launch(TempHTMLFile)
                    Exit Sub
                End Try
                CType(BrowserIndices(1, 1), Browser).Launch(TempHTMLFile)
                Exit Sub
            End If
            ' The loop scans all ten rows without exiting early. Because the labels are distinct,
            ' at most one row matches and one browser launches. Rows left Nothing never equal a
            ' non-empty label.
            For index = 0 To 9 Step 1
                If BrowserIndices(index, 0) = mnuItem.Text Then
                    Dim LaunchBrowser As Browser = CType(BrowserIndices(index, 1), Browser)
                    LaunchBrowser.Launch(TempHTMLFile)

                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the clicked button's position in tlbBaseForm.Buttons, so reordering or
    ''' inserting toolbar buttons changes which action runs. Positions without a Case only reset the
    ''' two flags.
    ''' </summary>
    Private Sub tlbBaseForm_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbBaseForm.ButtonClick

        ' Both flags are cleared on every toolbar click, before any Case runs, so every hook
        ' called below sees them False.
        scorm = False
        Zipper = False

        Select Case tlbBaseForm.Buttons.IndexOf(e.Button)

            Case 0 : OpenQuizButton()
                Exit Sub

            Case 1
                ' When database saving is on but the user name still equals "myusername", Save is
                ' refused. The message is German when LangChoiceInterface is "de" and English
                ' otherwise.
                If DataBaseSaveOption = True And DataBaseUserName = "myusername" Then

                    If LangChoiceInterface = "de" Then

                        MsgBox("Der QRM-Databasename ist ungültig, bitte überprüfen Sie Ihren Eintrag!")
                        Exit Sub

                    Else
                        MsgBox("The QRM Data Base name Is Not valid, please check your entry!")
                        Exit Sub
                    End If

                End If

                SaveQuizButton()
                ' The save hook signals an unusable quiz through Count = -1 or ReleaseMe = False.
                ' Either way nothing further happens in this Case.
                If MCQuizObj.Count = -1 Or ReleaseMe = False Then Exit Sub

            Case 3 : GoToFirstQuestionButton()
                Exit Sub

            Case 4 : GoToPreviousQuestionButton()
                Exit Sub

            Case 5 : GoToNextQuestionButton()
                Exit Sub

            Case 6 : GoToLastQuestionButton()
                Exit Sub

            Case 8 : AddAnswerButton()
                Exit Sub

            Case 9 : AddImageToQuestionButton()
                Exit Sub

            Case 10 : DeleteQuestionButton()
                Exit Sub

            ' Position 13 is View Quiz. It sets woof to 1 and then applies the same database-name
            ' guard as Save.
            Case 13 : woof = 1

                'this large if/else construction determines which part of the code is run when the 
                '  View Quiz button is clicked. If the MCQuizObj object count value is -1 then
                '  the code from .. Else through to the End If; (just before the ReleaseMe = False
                '  ReleaseMe = True Exit Sub line at the start of the code below; would be triggered.
                '  After this code is finished and the browser's window opens to show the quiz,
                '  the MCQuizObj object count value is set back to -1 and the ReleaseMe variable is set 
                '  to FALSE. The next time the View Quiz button is clicked, the code .. Then After the
                '  first set of comments ("Express code used for viewing the quiz") is triggered.
                '
                'However, if we have already clicked the View Quiz button and this first part of the
                '  code is triggered then the View Quiz button is clicked once more we do not want
                '  this code to run again. So the first line in the code below resets the ReleaseMe
                '  value to TRUE and the subsequenct Exit Sub line stops the rest of the code being 
                '  triggered until the View Quiz button is clicked again and at that point the code 
                '  along the "Express code used for viewing the quiz" route is triggered.

                If DataBaseSaveOption = True And DataBaseUserName = "myusername" Then

                    If LangChoiceInterface = "de" Then

                        MsgBox("Der QRM-Databasename ist ungültig, bitte überprüfen Sie Ihren Eintrag!")
                        Exit Sub

                    Else
                        MsgBox("The QRM Data Base name Is Not valid, please check your entry!")
                        Exit Sub
                    End If

                End If

                'Call viewquiz button function in quizobject class
                'this is the main quiz object function
                scorm = False
                If InStr(DefaultBrowser, "Internet Explorer") = 0 Then MyBrowserIE = False

                If InStr(DefaultBrowser, "Internet Explorer") <> 0 Then MyBrowserIE = True

                ' ViewerSelected is set before the hook, as in broBrowser_Click.
                ViewerSelected = True
                MyBrowserIE = True
                'Call ViewQuiz function
                ViewQuizButtonBefore()

                If MCQuizObj.Count = -1 Or ReleaseMe = False Then
                    ReleaseMe = True
                    Exit Sub
                End If

                ' A False BackGroundWorkerSuccess is consumed here. It is reset to True and this
                ' single preview is abandoned, so the next click can proceed if the other checks
                ' pass.
                If BackGroundWorkerSuccess = False Then
                    BackGroundWorkerSuccess = True
                    Exit Sub
                End If

                'Express code used for viewing the quiz

                SaveOption = False
                ' TempHTMLFile is shared state, and broBrowser_Click and GetMeAfterSave read the
                ' same value afterwards.
                TempHTMLFile = CurrentQuizObject.SavedFileToLocation

                Try
                    ' If no default browser path was configured, m_DefaultBrowser is Nothing and
                    ' this call throws. That case lands in the same fallback as a failed launch.
                    m_DefaultBrowser.Launch(TempHTMLFile)
                Catch ex As Exception
                    ' The fallback opens temp.html in the folder of the saved file with iexplore.
                    ' For example, C:\Q\quiz.html leads to C:\Q\temp.html.
                    Dim p = My.Computer.FileSystem.GetParentPath(TempHTMLFile)
                    p = p + "\temp.html"
                    System.Diagnostics.Process.Start("iexplore", p)
                End Try

                'Show PlayTime controls
                ViewQuizButtonAfter()

        End Select

    End Sub

    ''' <summary>
    ''' These hooks are empty here. A derived form overrides the ones it needs, and an hook that is
    ''' not overridden makes its toolbar or menu action do nothing.
    ''' </summary>
    Public Overridable Sub BeforeLaunch()

    End Sub

    Public Overridable Sub AfterLaunch()

    End Sub

    'Quiz Toolbar class Functions
    Public Overridable Sub OpenQuizButton()
    End Sub

    Public Overridable Sub SaveQuizButton()
    End Sub

    Public Overridable Sub GoToFirstQuestionButton()
    End Sub

    Public Overridable Sub GoToPreviousQuestionButton()
    End Sub

    Public Overridable Sub GoToNextQuestionButton()
    End Sub

    Public Overridable Sub GoToLastQuestionButton()
    End Sub

    Public Overridable Sub AddAnswerButton()
    End Sub

    ''' <summary>
    ''' Callers read MCQuizObj.Count, ReleaseMe and BackGroundWorkerSuccess immediately after this
    ''' returns, so an override must leave them set to reflect whether a preview can be shown.
    ''' </summary>
    Public Overridable Sub ViewQuizButtonBefore()
    End Sub

    ''' <summary>
    ''' Within this class only the View Quiz toolbar case calls this, after the launch attempt;
    ''' broBrowser_Click does not.
    ''' </summary>
    Public Overridable Sub ViewQuizButtonAfter()
    End Sub

    Public Overridable Sub AddImageToQuestionButton()
    End Sub

    Public Overridable Sub DeleteQuestionButton()
    End Sub

    Public Overridable Sub SaveMenuClick()
    End Sub

    Public Overridable Sub QuizImportButton()
    End Sub

    ''' <summary>
    ''' Switches the interface language by storing the code, closing this form and calling Main
    ''' again. The next form's constructor reads LangChoice and sets the UI culture before its
    ''' controls are created.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LangChoice = "de"
        Me.Close()
        Main()
    End Sub

    ''' <summary>
    ''' Same language switch as MenuItem2_Click, with English as the chosen language.
    ''' </summary>
    Private Sub mnuIQuizLanguage_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LangChoice = "en"
        Me.Close()
        Main()
    End Sub

    ''' <summary>
    ''' Sets the UI culture of the calling thread only. Forms that are already built keep their
    ''' current text until they are recreated.
    ''' </summary>
    Public Sub SetUICulture(ByVal culture As String)
        Try
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(culture)
        Catch

            ' CultureInfo throws for a name it does not recognise. The message names
            ' CurrentUICulture, which is still the culture in effect because the assignment did
            ' not happen.
            MessageBox.Show(CultureInfo.CurrentUICulture.EnglishName & " unfortunately isn't supported." & vbNewLine & _
            "At present only German and English are available as options for the authoring interface.", _
            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the quiz feedback options dialog pre-filled from shared flags and MCQuizObj, then
    ''' writes every checkbox back into those flags, into the matching menu items and into the
    ''' FeedbackChoices code. The values are copied back whatever way the dialog was closed, because
    ''' the ShowDialog result is not checked.
    ''' </summary>
    Private Sub mnuIQuizFeedbackOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIQuizFeedbackOptions.Click

        Dim changeQFeed As New QuizFeedbackOptions

        ' CheckBox6, CheckBox3 and CheckBox2 are inverted: checked means QuizCloseButton,
        ' QuizFeedback or ShowCorrectAnswer is False. CheckBox1, CheckBox5 and CheckBox4 map
        ' directly to their flags.
        If QuizCloseButton = True Then changeQFeed.CheckBox6.Checked = False
        If QuizCloseButton = False Then changeQFeed.CheckBox6.Checked = True

        If MCQuizObj.QuizFeedback = False Then changeQFeed.CheckBox3.Checked = True
        If MCQuizObj.QuizFeedback = True Then changeQFeed.CheckBox3.Checked = False

        If MCQuizObj.ShowCorrectAnswer = False Then changeQFeed.CheckBox2.Checked = True
        If MCQuizObj.ShowCorrectAnswer = True Then changeQFeed.CheckBox2.Checked = False

        If MultipleAnswers = False Then changeQFeed.CheckBox1.Checked = False
        If MultipleAnswers = True Then changeQFeed.CheckBox1.Checked = True

        If HideQuestionHints = False Then changeQFeed.CheckBox5.Checked = False
        If HideQuestionHints = True Then changeQFeed.CheckBox5.Checked = True

        If RemoveCalculateResultsButton = False Then changeQFeed.CheckBox4.Checked = False
        If RemoveCalculateResultsButton = True Then changeQFeed.CheckBox4.Checked = True

        ' The dialog is modal, so the read-back below runs only after the user closes it.
        changeQFeed.ShowDialog()

        If changeQFeed.CheckBox6.Checked = True Then QuizCloseButton = False
        If changeQFeed.CheckBox6.Checked = False Then QuizCloseButton = True


        If changeQFeed.CheckBox3.Checked = True Then MCQuizObj.QuizFeedback = False
        If changeQFeed.CheckBox3.Checked = False Then MCQuizObj.QuizFeedback = True

        ' The Yes/No menu pairs are kept mutually exclusive and in step with the dialog, so the
        ' menu shows the same state as MCQuizObj.
        If changeQFeed.CheckBox3.Checked = True Then
            mnuIHideImmediateFeedbackYes.Checked = True
            mnuIHideImmediateFeedbackNo.Checked = False
        Else
            mnuIHideImmediateFeedbackYes.Checked = False
            mnuIHideImmediateFeedbackNo.Checked = True
        End If


        If changeQFeed.CheckBox2.Checked = True Then MCQuizObj.ShowCorrectAnswer = False
        If changeQFeed.CheckBox2.Checked = False Then MCQuizObj.ShowCorrectAnswer = True

        If changeQFeed.CheckBox2.Checked = True Then
            mnuIShowCorrectAnswerYes.Checked = False
            mnuIShowCorrectAnswerNo.Checked = True
        Else
            mnuIShowCorrectAnswerYes.Checked = True
            mnuIShowCorrectAnswerNo.Checked = False
        End If

        If changeQFeed.CheckBox1.Checked = True Then MultipleAnswers = True
        If changeQFeed.CheckBox1.Checked = False Then MultipleAnswers = False


        If changeQFeed.CheckBox4.Checked = True Then RemoveCalculateResultsButton = True
        If changeQFeed.CheckBox4.Checked = False Then RemoveCalculateResultsButton = False


        If changeQFeed.CheckBox5.Checked = False Then HideQuestionHints = False
        If changeQFeed.CheckBox5.Checked = True Then HideQuestionHints = True

        MCQuizObj.TemplateVersion = "0.0.0"

        ' constructing values to set the Feedback Choices property of the Quiz Object in order

        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "1.1.1.1"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "1.1.1.0"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "1.1.0.1"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "1.1.0.0"

        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "1.0.0.1"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "1.0.0.0"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "1.0.1.1"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "1.0.1.0"

        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "0.1.1.1"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "0.1.1.0"

        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "0.0.1.1"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "0.0.1.0"

        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "0.0.0.1"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "0.0.0.0"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "0.1.0.1"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "0.1.0.0"

        changeQFeed = Nothing


    End Sub

    ''' <summary>
    ''' Opens the just-saved quiz in the default browser, choosing the file by export mode. It
    ''' returns Nothing on both success and failure, so callers learn nothing from the result.
    ''' </summary>
    Public Function GetMeAfterSave() As String


        Try
            TempHTMLFile = CurrentQuizObject.SavedFileToLocation
            ' Later checks override earlier ones. A SaveOption of 3 takes precedence over scorm,
            ' and scorm takes precedence over the saved location.
            If scorm = True Then TempHTMLFile = UserTempFolder + "\FTPUpload\index.html"
            If SaveOption = 3 Then TempHTMLFile = UserTempFolder + "\temp.mht"
            ' Any exception here, including a Nothing m_DefaultBrowser when no default path was
            ' configured, is reported as a message box. The saved file itself is not affected.
            m_DefaultBrowser.Launch(TempHTMLFile)
            Return Nothing
        Catch ex As Exception
            MsgBox("The file has been saved but cannot be viewed in your default browser." & vbNewLine & "Please check the quiz entries and try again." & vbNewLine & vbNewLine & "The error message is as follows:" & vbNewLine & ex.Message, , "Error Saving Quiz File")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Opens the results login page in the system's default handler. It uses a locally configured
    ''' address when LocalHostSet is True, and a fixed hosted address otherwise.
    ''' </summary>
    Private Sub MnuImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuImport.Click

        If My.Settings.LocalHostSet Then

            Dim locGR As String
            ' The login page is derived from the stored results address by replacing the script
            ' name. For example, a location ending in qrm/getresults.php becomes
            ' qrm/main_login.php. If the name is absent, the address is opened unchanged.
            locGR = Replace(My.Settings.LocalHostLocation, "getresults.php", "main_login.php")
            System.Diagnostics.Process.Start(locGR)

        Else

            System.Diagnostics.Process.Start("http://www.quizresults.example/qrm/main.php")

        End If

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mnuINew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuINew.Click

    End Sub

    ' -------------------------------------------------------------------------------------  
    '  Quiz Import menu button event handler
    ' -------------------------------------------------------------------------------------
    Private Sub MenuIQuizImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuIQuizImport.Click
        'call the imports form class
        QuizImportButton()
    End Sub

    ''' <summary>
    ''' This uses the same mapping as mnuIQuizFeedbackOptions_Click plus CheckBox7 for scoreEnd. Only
    ''' scoreEnd is written to My.Settings; the other options are kept in memory and on MCQuizObj.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        'Run the quiz feedback options dialog
        Dim changeQFeed As New QuizFeedbackOptions

        If QuizCloseButton = True Then changeQFeed.CheckBox6.Checked = False
        If QuizCloseButton = False Then changeQFeed.CheckBox6.Checked = True

        If MCQuizObj.QuizFeedback = False Then changeQFeed.CheckBox3.Checked = True
        If MCQuizObj.QuizFeedback = True Then changeQFeed.CheckBox3.Checked = False

        If MCQuizObj.ShowCorrectAnswer = False Then changeQFeed.CheckBox2.Checked = True
        If MCQuizObj.ShowCorrectAnswer = True Then changeQFeed.CheckBox2.Checked = False

        If MultipleAnswers = False Then changeQFeed.CheckBox1.Checked = False
        If MultipleAnswers = True Then changeQFeed.CheckBox1.Checked = True

        If HideQuestionHints = False Then changeQFeed.CheckBox5.Checked = False
        If HideQuestionHints = True Then changeQFeed.CheckBox5.Checked = True

        If RemoveCalculateResultsButton = False Then changeQFeed.CheckBox4.Checked = False
        If RemoveCalculateResultsButton = True Then changeQFeed.CheckBox4.Checked = True

        ' scoreEnd is reloaded from the saved settings before the dialog opens, so an in-memory
        ' value that was never saved is discarded here.
        scoreEnd = My.Settings.scoreEnd

        If scoreEnd = False Then changeQFeed.CheckBox7.Checked = False
        If scoreEnd = True Then changeQFeed.CheckBox7.Checked = True

        changeQFeed.ShowDialog()

        If changeQFeed.CheckBox6.Checked = True Then QuizCloseButton = False
        If changeQFeed.CheckBox6.Checked = False Then QuizCloseButton = True


        If changeQFeed.CheckBox3.Checked = True Then MCQuizObj.QuizFeedback = False
        If changeQFeed.CheckBox3.Checked = False Then MCQuizObj.QuizFeedback = True

        If changeQFeed.CheckBox3.Checked = True Then
            mnuIHideImmediateFeedbackYes.Checked = True
            mnuIHideImmediateFeedbackNo.Checked = False
        Else
            mnuIHideImmediateFeedbackYes.Checked = False
            mnuIHideImmediateFeedbackNo.Checked = True
        End If


        If changeQFeed.CheckBox2.Checked = True Then MCQuizObj.ShowCorrectAnswer = False
        If changeQFeed.CheckBox2.Checked = False Then MCQuizObj.ShowCorrectAnswer = True

        If changeQFeed.CheckBox2.Checked = True Then
            mnuIShowCorrectAnswerYes.Checked = False
            mnuIShowCorrectAnswerNo.Checked = True
        Else
            mnuIShowCorrectAnswerYes.Checked = True
            mnuIShowCorrectAnswerNo.Checked = False
        End If

        If changeQFeed.CheckBox1.Checked = True Then MultipleAnswers = True
        If changeQFeed.CheckBox1.Checked = False Then MultipleAnswers = False


        If changeQFeed.CheckBox4.Checked = True Then RemoveCalculateResultsButton = True
        If changeQFeed.CheckBox4.Checked = False Then RemoveCalculateResultsButton = False


        If changeQFeed.CheckBox5.Checked = False Then HideQuestionHints = False
        If changeQFeed.CheckBox5.Checked = True Then HideQuestionHints = True
        ' The shared scoreEnd flag takes the dialog value as soon as the dialog closes, and the
        ' setting below is written afterwards.
        If changeQFeed.CheckBox7.Checked = False Then scoreEnd = False
        If changeQFeed.CheckBox7.Checked = True Then scoreEnd = True

        ' This uses the same four-digit FeedbackChoices encoding as mnuIQuizFeedbackOptions_Click, and
        ' CheckBox7 (scoreEnd) is not part of it. Any change to the mapping has to be made in both
        ' handlers.
        MCQuizObj.TemplateVersion = "0.0.0"

        ' constructing values to set the Feedback Choices property of the Quiz Object in order

        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "1.1.1.1"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "1.1.1.0"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "1.1.0.1"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "1.1.0.0"

        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "1.0.0.1"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "1.0.0.0"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "1.0.1.1"
        If changeQFeed.CheckBox1.Checked = True And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "1.0.1.0"

        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "0.1.1.1"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "0.1.1.0"

        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "0.0.1.1"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = True And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "0.0.1.0"

        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "0.0.0.1"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = False And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "0.0.0.0"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = True Then MCQuizObj.FeedbackChoices = "0.1.0.1"
        If changeQFeed.CheckBox1.Checked = False And changeQFeed.CheckBox4.Checked = True And changeQFeed.CheckBox5.Checked = False And changeQFeed.CheckBox6.Checked = False Then MCQuizObj.FeedbackChoices = "0.1.0.0"
        ' Only scoreEnd is persisted, and Save writes it to the user settings file at once; the
        ' other options exist only in memory and on MCQuizObj.
        If changeQFeed.CheckBox7.Checked = False Then My.Settings.scoreEnd = False
        If changeQFeed.CheckBox7.Checked = True Then My.Settings.scoreEnd = True
        My.Settings.Save()
        changeQFeed = Nothing

    End Sub

    Private Sub MenuItem100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem100.Click

    End Sub

    Private Sub mnuIAdvancedLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIAdvancedLanguage.Click

    End Sub

    ''' <summary>
    ''' Pre-fills the weighting dialog from three saved settings that are copied into shared flags
    ''' first. This handler does not read the dialog's checkboxes back after it closes.
    ''' </summary>
    Private Sub QAWeighting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QAWeighting.Click
        Dim changeQA As New WeightSettings

        ' The shared flags are refreshed from settings on every open, so earlier in-memory changes
        ' to weightQ, weightA or conResponse are overwritten here.
        weightQ = My.Settings.QweightQ
        weightA = My.Settings.AweightA
        conResponse = My.Settings.conResponsecon

        If weightQ = True Then changeQA.CheckBox1.Checked = True
        If weightQ = False Then changeQA.CheckBox1.Checked = False

        If weightA = False Then changeQA.CheckBox2.Checked = False
        If weightA = True Then changeQA.CheckBox2.Checked = True

        If conResponse = False Then changeQA.CheckBox3.Checked = False
        If conResponse = True Then changeQA.CheckBox3.Checked = True

        ' The dialog is modal. Nothing after it in this handler uses its state, so any effect of
        ' the user's choices has to come from WeightSettings itself.
        changeQA.ShowDialog()

    End Sub

End Class
