Partial Class BaseForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected WithEvents MenuItem4 As MenuItem
    Protected WithEvents mnuIPlaytime As MenuItem
    Protected WithEvents mnuIInterfaceChangeProjectFolderLocation As MenuItem
    Protected WithEvents MenuISubmitCGI As MenuItem
    Protected WithEvents MenuItemUnicode As MenuItem
    Protected WithEvents MenuIUnicodeEnabled As MenuItem
    Protected WithEvents MenuIUnicodeDisabled As MenuItem
    Protected WithEvents mnuIQuizFeedbackOptions As MenuItem
    Protected WithEvents MenuIBackupDB As MenuItem
    Protected WithEvents MenuIRestoreDB As MenuItem
    Protected WithEvents MenuIFTP1 As MenuItem
    Protected WithEvents MenuIFTP2 As MenuItem
    Protected WithEvents MenuIRsultsViewer As MenuItem
    Protected WithEvents tlbImport As ToolBarButton
    Friend WithEvents MnuImport As MenuItem
    Protected WithEvents MenuIResultstoDatabase As MenuItem
    Protected WithEvents MnuIUndo As MenuItem
    Protected WithEvents MenuItem5 As MenuItem
    Protected WithEvents MenuItem7 As MenuItem
    Protected WithEvents MenuScorm1 As MenuItem
    Protected WithEvents MenuScorm2 As MenuItem
    Public WithEvents MenuItem8 As MenuItem
    Protected WithEvents MnuViewOnline As MenuItem
    Friend WithEvents MenuItem11 As MenuItem
    Protected WithEvents MenuItem9 As MenuItem
    Protected WithEvents MenuIRefresh As MenuItem
    Protected WithEvents MenuRefreshYes As MenuItem
    Protected WithEvents MenuRefreshNo As MenuItem
    Protected WithEvents MenuItem14 As MenuItem
    Protected WithEvents mnuISaveToFileYes As MenuItem
    Protected WithEvents mnuISaveToFileNo As MenuItem
    Protected WithEvents MenuAboutRefresh As MenuItem
    Protected WithEvents MnuISaveToFileAbout As MenuItem
    Protected WithEvents MenuIQuizImport As MenuItem
    Protected WithEvents tlbBaseForm As ToolBar
    Protected WithEvents tlbBOpenQuiz As ToolBarButton
    Protected WithEvents tlbBSaveQuiz As ToolBarButton
    Protected WithEvents tlbBSeperator_01 As ToolBarButton
    Protected WithEvents tlbBGoFirstQuestion As ToolBarButton
    Protected WithEvents tlbBPreviousQuestion As ToolBarButton
    Protected WithEvents tlbBNextQuestion As ToolBarButton
    Protected WithEvents tlbBGoLastQuestion As ToolBarButton
    Friend WithEvents tlbBSeparator_02 As ToolBarButton
    Protected WithEvents tlbBAddAnswer As ToolBarButton
    Protected WithEvents tlbBInsertImage As ToolBarButton
    Protected WithEvents tlbBDeleteQuestion As ToolBarButton
    Protected WithEvents Import As ToolBarButton
    Friend WithEvents tlbBSeparator_03 As ToolBarButton
    Protected WithEvents tlbBViewQuiz As ToolBarButton
    Protected WithEvents MenuItem100 As MenuItem
    Protected WithEvents MenuItem12 As MenuItem
    Protected WithEvents MenuItem15 As MenuItem
    Protected WithEvents mnuIRestoreDefaultValues As MenuItem
    Protected WithEvents MenuItem13 As MenuItem
    Protected WithEvents MenuItem16 As MenuItem
    Protected WithEvents MenuItem17 As MenuItem
    Protected WithEvents MenuItem18 As MenuItem
    Protected WithEvents MenuItem19 As MenuItem
    Protected WithEvents MenuItem20 As MenuItem
    Protected WithEvents MenuItem21 As MenuItem
    Protected WithEvents MenuItem22 As MenuItem
    Protected WithEvents MenuItem23 As MenuItem
    Protected WithEvents MenuItem24 As MenuItem
    Protected WithEvents MenuItem25 As MenuItem
    Protected WithEvents MenuItem10 As MenuItem
    Protected WithEvents MenuItem26 As MenuItem
    Protected WithEvents MenuItem27 As MenuItem
    Protected WithEvents QAWeighting As MenuItem
    Friend WithEvents MenuItem28 As MenuItem
    Protected WithEvents MenuZip As MenuItem
    Protected WithEvents MenuHTMLzip As MenuItem

    Protected WithEvents mnuBaseMenu As System.Windows.Forms.MainMenu
    Friend WithEvents cMnuBrowsers As System.Windows.Forms.ContextMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents mnuISeperator_02 As System.Windows.Forms.MenuItem
    Protected WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Protected WithEvents menuItem2 As System.Windows.Forms.MenuItem
    Protected WithEvents menuItem3 As System.Windows.Forms.MenuItem
    Protected WithEvents menuItem6 As System.Windows.Forms.MenuItem
    Protected WithEvents mnuICut As System.Windows.Forms.MenuItem
    Protected WithEvents mnuICopy As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIPaste As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIFile As System.Windows.Forms.MenuItem
    Protected WithEvents mnuINew As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIOpen As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISave As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISaveAs As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIPrint As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIExit As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIEdit As System.Windows.Forms.MenuItem
    Protected WithEvents mnuITools As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIOptions As System.Windows.Forms.MenuItem
    Protected WithEvents mnuQuiz As System.Windows.Forms.MenuItem
    Protected WithEvents mnuFontChange As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIHTMLDocument As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIWebArchive As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIPHPFile As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISaveEBook As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIFtpUpload As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIEBookSingle As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIEBookCollection As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIShowQuizStatus As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIEncryptedHTMLDoc As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIBackgroundColourChange As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIInsertBackgroundColourChange As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIRemoveBackgoundColourChange As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISetDefaultBackgroundColour As System.Windows.Forms.MenuItem
    Protected WithEvents mnuITaskManager As System.Windows.Forms.MenuItem
    Protected WithEvents mnuITaskManagerConfigure As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIIncludeTaskManager As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIRemoveTaskManager As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIEditHTMLTemplate As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIEditEBookTemplate As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIEditWebArchiveTemplate As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISecurity As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIBrowserWindow As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIBrowserWindowFullscreen As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIBrowserWindowMaxNoToolbar As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIBrowserWindowNormal As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIQuizAccessRestrictions As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIHideImmediateFeedback As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIHideImmediateFeedbackYes As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIHideImmediateFeedbackNo As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISetQuizTimeout As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIFloatingMenu As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIInsertFloatingMenu As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIRemoveFloatingMenu As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISetBackgroundImage As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIIncludeSound As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIGlobalImagePosition As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAlignImageLeft As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAlignImageMiddle As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAlignImageRight As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIRemoveImageBorder As System.Windows.Forms.MenuItem
    Public WithEvents mnuRandomise As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIRandomiseQuestions As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIRandomiseAnswers As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIShowCorrectAnswer As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIShowCorrectAnswerYes As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIShowCorrectAnswerNo As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISubmitResultsOption As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIIncludeSubmitOption As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIRemoveSubmitOption As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISetEMailAddress As System.Windows.Forms.MenuItem
    Protected WithEvents MnuIQuizFontSettings As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAdvanced As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAdvancedLanguage As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAdvancedFontColour As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAdvancedFontSize As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAdvancedReorderQuestionsManually As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAdvancedPartialMatching As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAdvancedPartialMatchingYes As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAdvancedPartialMatchingNo As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIQuestionBank As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIPutQuestions As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIGetQuestions As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIFormat As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIEBook As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIAddQuizToEBook As System.Windows.Forms.MenuItem
    Friend WithEvents mnuISeperator_03 As System.Windows.Forms.MenuItem
    Friend WithEvents imgListBaseForm As System.Windows.Forms.ImageList
    Protected WithEvents mnuISinglePage As System.Windows.Forms.MenuItem
    Protected WithEvents mnuISingleQuestion As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIViewEBokk As System.Windows.Forms.MenuItem
    Protected WithEvents MnuIHelp As System.Windows.Forms.MenuItem
    Protected WithEvents MnuIAbout As System.Windows.Forms.MenuItem
    Protected WithEvents MnuIHelpTopic As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIRevision As System.Windows.Forms.MenuItem
    Protected WithEvents mnuIInterfaceChoice As System.Windows.Forms.MenuItem
    Protected WithEvents MenuICompileExe As System.Windows.Forms.MenuItem
    Protected WithEvents MenuICompileEBookCollection As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBackgroundChangem1 As System.Windows.Forms.MenuItem



    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseForm))
        Me.mnuBaseMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuIFile = New System.Windows.Forms.MenuItem()
        Me.mnuINew = New System.Windows.Forms.MenuItem()
        Me.mnuIOpen = New System.Windows.Forms.MenuItem()
        Me.mnuISave = New System.Windows.Forms.MenuItem()
        Me.mnuISaveAs = New System.Windows.Forms.MenuItem()
        Me.mnuIEncryptedHTMLDoc = New System.Windows.Forms.MenuItem()
        Me.mnuIHTMLDocument = New System.Windows.Forms.MenuItem()
        Me.mnuIWebArchive = New System.Windows.Forms.MenuItem()
        Me.mnuIPHPFile = New System.Windows.Forms.MenuItem()
        Me.mnuISaveEBook = New System.Windows.Forms.MenuItem()
        Me.mnuIEBookSingle = New System.Windows.Forms.MenuItem()
        Me.mnuIEBookCollection = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuScorm1 = New System.Windows.Forms.MenuItem()
        Me.MenuScorm2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem28 = New System.Windows.Forms.MenuItem()
        Me.MenuZip = New System.Windows.Forms.MenuItem()
        Me.MenuHTMLzip = New System.Windows.Forms.MenuItem()
        Me.menuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuIFtpUpload = New System.Windows.Forms.MenuItem()
        Me.MenuIFTP1 = New System.Windows.Forms.MenuItem()
        Me.MenuIFTP2 = New System.Windows.Forms.MenuItem()
        Me.menuItem1 = New System.Windows.Forms.MenuItem()
        Me.MnuViewOnline = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.mnuIPrint = New System.Windows.Forms.MenuItem()
        Me.mnuISeperator_02 = New System.Windows.Forms.MenuItem()
        Me.mnuIExit = New System.Windows.Forms.MenuItem()
        Me.mnuIEdit = New System.Windows.Forms.MenuItem()
        Me.mnuICut = New System.Windows.Forms.MenuItem()
        Me.mnuICopy = New System.Windows.Forms.MenuItem()
        Me.mnuIPaste = New System.Windows.Forms.MenuItem()
        Me.MnuIUndo = New System.Windows.Forms.MenuItem()
        Me.mnuISeperator_03 = New System.Windows.Forms.MenuItem()
        Me.mnuFontChange = New System.Windows.Forms.MenuItem()
        Me.menuItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuIEditHTMLTemplate = New System.Windows.Forms.MenuItem()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.MenuItem22 = New System.Windows.Forms.MenuItem()
        Me.MenuItem23 = New System.Windows.Forms.MenuItem()
        Me.MenuItem24 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuIEditEBookTemplate = New System.Windows.Forms.MenuItem()
        Me.mnuIEditWebArchiveTemplate = New System.Windows.Forms.MenuItem()
        Me.mnuITools = New System.Windows.Forms.MenuItem()
        Me.mnuIOptions = New System.Windows.Forms.MenuItem()
        Me.mnuIInterfaceChoice = New System.Windows.Forms.MenuItem()
        Me.mnuIInterfaceChangeProjectFolderLocation = New System.Windows.Forms.MenuItem()
        Me.mnuITaskManager = New System.Windows.Forms.MenuItem()
        Me.mnuITaskManagerConfigure = New System.Windows.Forms.MenuItem()
        Me.menuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuIIncludeTaskManager = New System.Windows.Forms.MenuItem()
        Me.mnuIRemoveTaskManager = New System.Windows.Forms.MenuItem()
        Me.MenuItemUnicode = New System.Windows.Forms.MenuItem()
        Me.MenuIUnicodeEnabled = New System.Windows.Forms.MenuItem()
        Me.MenuIUnicodeDisabled = New System.Windows.Forms.MenuItem()
        Me.MenuIRsultsViewer = New System.Windows.Forms.MenuItem()
        Me.QAWeighting = New System.Windows.Forms.MenuItem()
        Me.mnuQuiz = New System.Windows.Forms.MenuItem()
        Me.mnuIShowQuizStatus = New System.Windows.Forms.MenuItem()
        Me.mnuIBackgroundColourChange = New System.Windows.Forms.MenuItem()
        Me.mnuIInsertBackgroundColourChange = New System.Windows.Forms.MenuItem()
        Me.mnuIRemoveBackgoundColourChange = New System.Windows.Forms.MenuItem()
        Me.mnuISetDefaultBackgroundColour = New System.Windows.Forms.MenuItem()
        Me.mnuIFloatingMenu = New System.Windows.Forms.MenuItem()
        Me.mnuIInsertFloatingMenu = New System.Windows.Forms.MenuItem()
        Me.mnuIRemoveFloatingMenu = New System.Windows.Forms.MenuItem()
        Me.mnuISetBackgroundImage = New System.Windows.Forms.MenuItem()
        Me.MenuBackgroundChangem1 = New System.Windows.Forms.MenuItem()
        Me.mnuIIncludeSound = New System.Windows.Forms.MenuItem()
        Me.mnuIGlobalImagePosition = New System.Windows.Forms.MenuItem()
        Me.mnuIAlignImageLeft = New System.Windows.Forms.MenuItem()
        Me.mnuIAlignImageMiddle = New System.Windows.Forms.MenuItem()
        Me.mnuIAlignImageRight = New System.Windows.Forms.MenuItem()
        Me.mnuIRemoveImageBorder = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuRandomise = New System.Windows.Forms.MenuItem()
        Me.mnuIRandomiseQuestions = New System.Windows.Forms.MenuItem()
        Me.mnuIRandomiseAnswers = New System.Windows.Forms.MenuItem()
        Me.mnuIQuizFeedbackOptions = New System.Windows.Forms.MenuItem()
        Me.mnuIShowCorrectAnswer = New System.Windows.Forms.MenuItem()
        Me.mnuIShowCorrectAnswerYes = New System.Windows.Forms.MenuItem()
        Me.mnuIShowCorrectAnswerNo = New System.Windows.Forms.MenuItem()
        Me.mnuISubmitResultsOption = New System.Windows.Forms.MenuItem()
        Me.mnuIIncludeSubmitOption = New System.Windows.Forms.MenuItem()
        Me.mnuIRemoveSubmitOption = New System.Windows.Forms.MenuItem()
        Me.mnuISetEMailAddress = New System.Windows.Forms.MenuItem()
        Me.MenuISubmitCGI = New System.Windows.Forms.MenuItem()
        Me.MenuIResultstoDatabase = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.mnuISaveToFileYes = New System.Windows.Forms.MenuItem()
        Me.mnuISaveToFileNo = New System.Windows.Forms.MenuItem()
        Me.MnuISaveToFileAbout = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem26 = New System.Windows.Forms.MenuItem()
        Me.MenuItem27 = New System.Windows.Forms.MenuItem()
        Me.MnuIQuizFontSettings = New System.Windows.Forms.MenuItem()
        Me.mnuIAdvanced = New System.Windows.Forms.MenuItem()
        Me.mnuIAdvancedLanguage = New System.Windows.Forms.MenuItem()
        Me.mnuIAdvancedFontColour = New System.Windows.Forms.MenuItem()
        Me.mnuIAdvancedFontSize = New System.Windows.Forms.MenuItem()
        Me.mnuIAdvancedReorderQuestionsManually = New System.Windows.Forms.MenuItem()
        Me.mnuIAdvancedPartialMatching = New System.Windows.Forms.MenuItem()
        Me.mnuIAdvancedPartialMatchingYes = New System.Windows.Forms.MenuItem()
        Me.mnuIAdvancedPartialMatchingNo = New System.Windows.Forms.MenuItem()
        Me.MenuItem25 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.mnuIRestoreDefaultValues = New System.Windows.Forms.MenuItem()
        Me.mnuISecurity = New System.Windows.Forms.MenuItem()
        Me.mnuIBrowserWindow = New System.Windows.Forms.MenuItem()
        Me.mnuIBrowserWindowFullscreen = New System.Windows.Forms.MenuItem()
        Me.mnuIBrowserWindowMaxNoToolbar = New System.Windows.Forms.MenuItem()
        Me.mnuIBrowserWindowNormal = New System.Windows.Forms.MenuItem()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.mnuIQuizAccessRestrictions = New System.Windows.Forms.MenuItem()
        Me.mnuIHideImmediateFeedback = New System.Windows.Forms.MenuItem()
        Me.mnuIHideImmediateFeedbackYes = New System.Windows.Forms.MenuItem()
        Me.mnuIHideImmediateFeedbackNo = New System.Windows.Forms.MenuItem()
        Me.mnuISetQuizTimeout = New System.Windows.Forms.MenuItem()
        Me.MenuIRefresh = New System.Windows.Forms.MenuItem()
        Me.MenuRefreshYes = New System.Windows.Forms.MenuItem()
        Me.MenuRefreshNo = New System.Windows.Forms.MenuItem()
        Me.MenuAboutRefresh = New System.Windows.Forms.MenuItem()
        Me.MenuItem100 = New System.Windows.Forms.MenuItem()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.mnuIEBook = New System.Windows.Forms.MenuItem()
        Me.mnuIAddQuizToEBook = New System.Windows.Forms.MenuItem()
        Me.mnuIViewEBokk = New System.Windows.Forms.MenuItem()
        Me.MenuICompileExe = New System.Windows.Forms.MenuItem()
        Me.MenuICompileEBookCollection = New System.Windows.Forms.MenuItem()
        Me.mnuIQuestionBank = New System.Windows.Forms.MenuItem()
        Me.mnuIPutQuestions = New System.Windows.Forms.MenuItem()
        Me.mnuIGetQuestions = New System.Windows.Forms.MenuItem()
        Me.MenuIBackupDB = New System.Windows.Forms.MenuItem()
        Me.MenuIRestoreDB = New System.Windows.Forms.MenuItem()
        Me.mnuIFormat = New System.Windows.Forms.MenuItem()
        Me.mnuISinglePage = New System.Windows.Forms.MenuItem()
        Me.mnuISingleQuestion = New System.Windows.Forms.MenuItem()
        Me.mnuIRevision = New System.Windows.Forms.MenuItem()
        Me.mnuIPlaytime = New System.Windows.Forms.MenuItem()
        Me.MnuImport = New System.Windows.Forms.MenuItem()
        Me.MenuIQuizImport = New System.Windows.Forms.MenuItem()
        Me.MnuIHelp = New System.Windows.Forms.MenuItem()
        Me.MnuIAbout = New System.Windows.Forms.MenuItem()
        Me.MnuIHelpTopic = New System.Windows.Forms.MenuItem()
        Me.cMnuBrowsers = New System.Windows.Forms.ContextMenu()
        Me.imgListBaseForm = New System.Windows.Forms.ImageList(Me.components)
        Me.tlbBaseForm = New System.Windows.Forms.ToolBar()
        Me.tlbBOpenQuiz = New System.Windows.Forms.ToolBarButton()
        Me.tlbBSaveQuiz = New System.Windows.Forms.ToolBarButton()
        Me.tlbBSeperator_01 = New System.Windows.Forms.ToolBarButton()
        Me.tlbBGoFirstQuestion = New System.Windows.Forms.ToolBarButton()
        Me.tlbBPreviousQuestion = New System.Windows.Forms.ToolBarButton()
        Me.tlbBNextQuestion = New System.Windows.Forms.ToolBarButton()
        Me.tlbBGoLastQuestion = New System.Windows.Forms.ToolBarButton()
        Me.tlbBSeparator_02 = New System.Windows.Forms.ToolBarButton()
        Me.tlbBAddAnswer = New System.Windows.Forms.ToolBarButton()
        Me.tlbBInsertImage = New System.Windows.Forms.ToolBarButton()
        Me.tlbBDeleteQuestion = New System.Windows.Forms.ToolBarButton()
        Me.Import = New System.Windows.Forms.ToolBarButton()
        Me.tlbBSeparator_03 = New System.Windows.Forms.ToolBarButton()
        Me.tlbBViewQuiz = New System.Windows.Forms.ToolBarButton()
        Me.SuspendLayout()
        '
        'mnuBaseMenu
        '
        Me.mnuBaseMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIFile, Me.mnuIEdit, Me.mnuITools, Me.mnuQuiz, Me.mnuISecurity, Me.mnuIEBook, Me.mnuIQuestionBank, Me.mnuIFormat, Me.MnuImport, Me.MenuIQuizImport, Me.MnuIHelp})
        '
        'mnuIFile
        '
        Me.mnuIFile.Index = 0
        Me.mnuIFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuINew, Me.mnuIOpen, Me.mnuISave, Me.mnuISaveAs, Me.menuItem3, Me.mnuIFtpUpload, Me.menuItem1, Me.MnuViewOnline, Me.MenuItem11, Me.mnuIPrint, Me.mnuISeperator_02, Me.mnuIExit})
        Me.mnuIFile.Text = "&File"
        '
        'mnuINew
        '
        Me.mnuINew.Index = 0
        Me.mnuINew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuINew.Text = "&New"
        '
        'mnuIOpen
        '
        Me.mnuIOpen.Index = 1
        Me.mnuIOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuIOpen.Text = "&Open"
        '
        'mnuISave
        '
        Me.mnuISave.Index = 2
        Me.mnuISave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuISave.Text = "&Save"
        '
        'mnuISaveAs
        '
        Me.mnuISaveAs.Index = 3
        Me.mnuISaveAs.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIEncryptedHTMLDoc, Me.mnuIHTMLDocument, Me.mnuIWebArchive, Me.mnuIPHPFile, Me.mnuISaveEBook, Me.MenuItem7, Me.MenuItem28})
        Me.mnuISaveAs.Text = "Save as..."
        '
        'mnuIEncryptedHTMLDoc
        '
        Me.mnuIEncryptedHTMLDoc.Index = 0
        Me.mnuIEncryptedHTMLDoc.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.mnuIEncryptedHTMLDoc.Text = "En&crypted HTML Document"
        '
        'mnuIHTMLDocument
        '
        Me.mnuIHTMLDocument.Index = 1
        Me.mnuIHTMLDocument.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.mnuIHTMLDocument.Text = "&HTML Document"
        '
        'mnuIWebArchive
        '
        Me.mnuIWebArchive.Index = 2
        Me.mnuIWebArchive.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.mnuIWebArchive.Text = "&Microsoft Web Archive"
        '
        'mnuIPHPFile
        '
        Me.mnuIPHPFile.Index = 3
        Me.mnuIPHPFile.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.mnuIPHPFile.Text = "&PHP File"
        '
        'mnuISaveEBook
        '
        Me.mnuISaveEBook.Index = 4
        Me.mnuISaveEBook.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIEBookSingle, Me.mnuIEBookCollection})
        Me.mnuISaveEBook.Text = "&EBook"
        '
        'mnuIEBookSingle
        '
        Me.mnuIEBookSingle.Index = 0
        Me.mnuIEBookSingle.Text = "&This Quiz"
        '
        'mnuIEBookCollection
        '
        Me.mnuIEBookCollection.Index = 1
        Me.mnuIEBookCollection.Text = "My &Collection"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuScorm1, Me.MenuScorm2})
        Me.MenuItem7.Text = "SCORM zip package"
        '
        'MenuScorm1
        '
        Me.MenuScorm1.Index = 0
        Me.MenuScorm1.Text = "About"
        '
        'MenuScorm2
        '
        Me.MenuScorm2.Index = 1
        Me.MenuScorm2.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.MenuScorm2.Text = "Save"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 6
        Me.MenuItem28.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuZip, Me.MenuHTMLzip})
        Me.MenuItem28.Text = "HTML zip package"
        '
        'MenuZip
        '
        Me.MenuZip.Index = 0
        Me.MenuZip.Text = "About"
        '
        'MenuHTMLzip
        '
        Me.MenuHTMLzip.Index = 1
        Me.MenuHTMLzip.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftZ
        Me.MenuHTMLzip.Text = "Save"
        '
        'menuItem3
        '
        Me.menuItem3.Index = 4
        Me.menuItem3.Text = "-"
        '
        'mnuIFtpUpload
        '
        Me.mnuIFtpUpload.Index = 5
        Me.mnuIFtpUpload.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuIFTP1, Me.MenuIFTP2})
        Me.mnuIFtpUpload.Text = "&Upload this quiz to my server"
        '
        'MenuIFTP1
        '
        Me.MenuIFTP1.Index = 0
        Me.MenuIFTP1.Text = "Use standard FTP "
        '
        'MenuIFTP2
        '
        Me.MenuIFTP2.Index = 1
        Me.MenuIFTP2.Text = "Use NettoFTP"
        '
        'menuItem1
        '
        Me.menuItem1.Index = 6
        Me.menuItem1.Text = "-"
        '
        'MnuViewOnline
        '
        Me.MnuViewOnline.Index = 7
        Me.MnuViewOnline.Text = "View this quiz online"
        Me.MnuViewOnline.Visible = False
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 8
        Me.MenuItem11.Text = "-"
        Me.MenuItem11.Visible = False
        '
        'mnuIPrint
        '
        Me.mnuIPrint.Index = 9
        Me.mnuIPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuIPrint.Text = "&Print"
        '
        'mnuISeperator_02
        '
        Me.mnuISeperator_02.Index = 10
        Me.mnuISeperator_02.Text = "-"
        '
        'mnuIExit
        '
        Me.mnuIExit.Index = 11
        Me.mnuIExit.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
        Me.mnuIExit.Text = "&Exit"
        '
        'mnuIEdit
        '
        Me.mnuIEdit.Index = 1
        Me.mnuIEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuICut, Me.mnuICopy, Me.mnuIPaste, Me.MnuIUndo, Me.mnuISeperator_03, Me.mnuFontChange, Me.menuItem6, Me.mnuIEditHTMLTemplate, Me.MenuItem4, Me.mnuIEditEBookTemplate, Me.mnuIEditWebArchiveTemplate})
        Me.mnuIEdit.Text = "&Edit"
        '
        'mnuICut
        '
        Me.mnuICut.Index = 0
        Me.mnuICut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.mnuICut.Text = "Cu&t"
        '
        'mnuICopy
        '
        Me.mnuICopy.Index = 1
        Me.mnuICopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuICopy.Text = "&Copy"
        '
        'mnuIPaste
        '
        Me.mnuIPaste.Index = 2
        Me.mnuIPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.mnuIPaste.Text = "&Paste"
        '
        'MnuIUndo
        '
        Me.MnuIUndo.Index = 3
        Me.MnuIUndo.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.MnuIUndo.Text = "&Undo"
        '
        'mnuISeperator_03
        '
        Me.mnuISeperator_03.Index = 4
        Me.mnuISeperator_03.Text = "-"
        '
        'mnuFontChange
        '
        Me.mnuFontChange.Index = 5
        Me.mnuFontChange.Text = "Font Change"
        '
        'menuItem6
        '
        Me.menuItem6.Index = 6
        Me.menuItem6.Text = "-"
        '
        'mnuIEditHTMLTemplate
        '
        Me.mnuIEditHTMLTemplate.Index = 7
        Me.mnuIEditHTMLTemplate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem22, Me.MenuItem23, Me.MenuItem24})
        Me.mnuIEditHTMLTemplate.Text = "Edit &HTML/ MHT Template"
        '
        'MenuItem17
        '
        Me.MenuItem17.Checked = True
        Me.MenuItem17.Index = 0
        Me.MenuItem17.Text = "Single Page  HTML Template"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "Single Page  PHP (file results) Template"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 2
        Me.MenuItem19.Text = "Single Page  PHP (data base results) Template"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 3
        Me.MenuItem20.Text = "Single Question HTML Template"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 4
        Me.MenuItem21.Text = "Single Question PHP (file results) Template"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 5
        Me.MenuItem22.Text = "Single Question PHP (data base results) Template"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 6
        Me.MenuItem23.Text = "Revision HTML Template"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 7
        Me.MenuItem24.Text = "Playtime HTML Template"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 8
        Me.MenuItem4.Text = "-"
        '
        'mnuIEditEBookTemplate
        '
        Me.mnuIEditEBookTemplate.Index = 9
        Me.mnuIEditEBookTemplate.Text = "Edit &EBook Template"
        '
        'mnuIEditWebArchiveTemplate
        '
        Me.mnuIEditWebArchiveTemplate.Index = 10
        Me.mnuIEditWebArchiveTemplate.Text = "Edit &MHT Template"
        Me.mnuIEditWebArchiveTemplate.Visible = False
        '
        'mnuITools
        '
        Me.mnuITools.Index = 2
        Me.mnuITools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIOptions, Me.mnuITaskManager, Me.MenuItemUnicode, Me.MenuIRsultsViewer, Me.QAWeighting})
        Me.mnuITools.Text = "&Tools"
        '
        'mnuIOptions
        '
        Me.mnuIOptions.Index = 0
        Me.mnuIOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIInterfaceChoice, Me.mnuIInterfaceChangeProjectFolderLocation})
        Me.mnuIOptions.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.mnuIOptions.Text = "Options"
        '
        'mnuIInterfaceChoice
        '
        Me.mnuIInterfaceChoice.Index = 0
        Me.mnuIInterfaceChoice.Text = "Language Selection"
        '
        'mnuIInterfaceChangeProjectFolderLocation
        '
        Me.mnuIInterfaceChangeProjectFolderLocation.Index = 1
        Me.mnuIInterfaceChangeProjectFolderLocation.Text = "Change Projects Folder Location"
        '
        'mnuITaskManager
        '
        Me.mnuITaskManager.Index = 1
        Me.mnuITaskManager.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuITaskManagerConfigure, Me.menuItem2, Me.mnuIIncludeTaskManager, Me.mnuIRemoveTaskManager})
        Me.mnuITaskManager.Text = "Task Manager"
        '
        'mnuITaskManagerConfigure
        '
        Me.mnuITaskManagerConfigure.Index = 0
        Me.mnuITaskManagerConfigure.Text = "&Create and configure the Task Manager"
        '
        'menuItem2
        '
        Me.menuItem2.Index = 1
        Me.menuItem2.Text = "-"
        '
        'mnuIIncludeTaskManager
        '
        Me.mnuIIncludeTaskManager.Index = 2
        Me.mnuIIncludeTaskManager.Text = "&Include a Task Manager link in this quiz"
        '
        'mnuIRemoveTaskManager
        '
        Me.mnuIRemoveTaskManager.Checked = True
        Me.mnuIRemoveTaskManager.Index = 3
        Me.mnuIRemoveTaskManager.Text = "&Do not Include a Task Manager link in this quiz"
        '
        'MenuItemUnicode
        '
        Me.MenuItemUnicode.Index = 2
        Me.MenuItemUnicode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuIUnicodeEnabled, Me.MenuIUnicodeDisabled})
        Me.MenuItemUnicode.Text = "Unicode"
        '
        'MenuIUnicodeEnabled
        '
        Me.MenuIUnicodeEnabled.Checked = True
        Me.MenuIUnicodeEnabled.Index = 0
        Me.MenuIUnicodeEnabled.Text = "Yes"
        '
        'MenuIUnicodeDisabled
        '
        Me.MenuIUnicodeDisabled.Index = 1
        Me.MenuIUnicodeDisabled.Text = "No"
        '
        'MenuIRsultsViewer
        '
        Me.MenuIRsultsViewer.Index = 3
        Me.MenuIRsultsViewer.Text = "Results Viewer"
        '
        'QAWeighting
        '
        Me.QAWeighting.Index = 4
        Me.QAWeighting.Text = "Question and Answer Weighting"
        '
        'mnuQuiz
        '
        Me.mnuQuiz.Index = 3
        Me.mnuQuiz.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIShowQuizStatus, Me.mnuIBackgroundColourChange, Me.mnuIFloatingMenu, Me.mnuISetBackgroundImage, Me.mnuIIncludeSound, Me.mnuIGlobalImagePosition, Me.MenuItem8, Me.mnuRandomise, Me.mnuIQuizFeedbackOptions, Me.mnuIShowCorrectAnswer, Me.mnuISubmitResultsOption, Me.MnuIQuizFontSettings, Me.mnuIAdvanced, Me.MenuItem25, Me.MenuItem12, Me.MenuItem15, Me.mnuIRestoreDefaultValues})
        Me.mnuQuiz.Text = "&Quiz"
        '
        'mnuIShowQuizStatus
        '
        Me.mnuIShowQuizStatus.Index = 0
        Me.mnuIShowQuizStatus.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.mnuIShowQuizStatus.Text = "&Show Quiz Status"
        '
        'mnuIBackgroundColourChange
        '
        Me.mnuIBackgroundColourChange.Index = 1
        Me.mnuIBackgroundColourChange.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIInsertBackgroundColourChange, Me.mnuIRemoveBackgoundColourChange, Me.mnuISetDefaultBackgroundColour})
        Me.mnuIBackgroundColourChange.Text = "&Background  Change"
        '
        'mnuIInsertBackgroundColourChange
        '
        Me.mnuIInsertBackgroundColourChange.Index = 0
        Me.mnuIInsertBackgroundColourChange.Text = "&Background Change Options"
        '
        'mnuIRemoveBackgoundColourChange
        '
        Me.mnuIRemoveBackgoundColourChange.Index = 1
        Me.mnuIRemoveBackgoundColourChange.Text = "&Remove Change Option"
        Me.mnuIRemoveBackgoundColourChange.Visible = False
        '
        'mnuISetDefaultBackgroundColour
        '
        Me.mnuISetDefaultBackgroundColour.Index = 2
        Me.mnuISetDefaultBackgroundColour.Text = "&Restore Default Colour"
        '
        'mnuIFloatingMenu
        '
        Me.mnuIFloatingMenu.Index = 2
        Me.mnuIFloatingMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIInsertFloatingMenu, Me.mnuIRemoveFloatingMenu})
        Me.mnuIFloatingMenu.Text = "&Floating Menu"
        '
        'mnuIInsertFloatingMenu
        '
        Me.mnuIInsertFloatingMenu.Index = 0
        Me.mnuIInsertFloatingMenu.Text = "&Insert"
        '
        'mnuIRemoveFloatingMenu
        '
        Me.mnuIRemoveFloatingMenu.Index = 1
        Me.mnuIRemoveFloatingMenu.Text = "&Remove"
        '
        'mnuISetBackgroundImage
        '
        Me.mnuISetBackgroundImage.Index = 3
        Me.mnuISetBackgroundImage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuBackgroundChangem1})
        Me.mnuISetBackgroundImage.Text = "Set Background &Image"
        Me.mnuISetBackgroundImage.Visible = False
        '
        'MenuBackgroundChangem1
        '
        Me.MenuBackgroundChangem1.Index = 0
        Me.MenuBackgroundChangem1.Text = "Change"
        Me.MenuBackgroundChangem1.Visible = False
        '
        'mnuIIncludeSound
        '
        Me.mnuIIncludeSound.Index = 4
        Me.mnuIIncludeSound.Text = "&Include Sound"
        '
        'mnuIGlobalImagePosition
        '
        Me.mnuIGlobalImagePosition.Index = 5
        Me.mnuIGlobalImagePosition.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIAlignImageLeft, Me.mnuIAlignImageMiddle, Me.mnuIAlignImageRight, Me.mnuIRemoveImageBorder})
        Me.mnuIGlobalImagePosition.Text = "Global Image &Position"
        '
        'mnuIAlignImageLeft
        '
        Me.mnuIAlignImageLeft.Checked = True
        Me.mnuIAlignImageLeft.Index = 0
        Me.mnuIAlignImageLeft.Text = "Align Images to the &Left"
        '
        'mnuIAlignImageMiddle
        '
        Me.mnuIAlignImageMiddle.Index = 1
        Me.mnuIAlignImageMiddle.Text = "Align Images to the &Middle"
        '
        'mnuIAlignImageRight
        '
        Me.mnuIAlignImageRight.Index = 2
        Me.mnuIAlignImageRight.Text = "Align Images to the &Right"
        '
        'mnuIRemoveImageBorder
        '
        Me.mnuIRemoveImageBorder.Index = 3
        Me.mnuIRemoveImageBorder.Text = "Remove Image &Border"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 6
        Me.MenuItem8.Text = "Change question order"
        '
        'mnuRandomise
        '
        Me.mnuRandomise.Index = 7
        Me.mnuRandomise.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIRandomiseQuestions, Me.mnuIRandomiseAnswers})
        Me.mnuRandomise.Text = "&Randomise"
        '
        'mnuIRandomiseQuestions
        '
        Me.mnuIRandomiseQuestions.Index = 0
        Me.mnuIRandomiseQuestions.Text = "&Questions"
        '
        'mnuIRandomiseAnswers
        '
        Me.mnuIRandomiseAnswers.Index = 1
        Me.mnuIRandomiseAnswers.Text = "&Answers"
        '
        'mnuIQuizFeedbackOptions
        '
        Me.mnuIQuizFeedbackOptions.Index = 8
        Me.mnuIQuizFeedbackOptions.Text = "Quiz Feedback Options"
        Me.mnuIQuizFeedbackOptions.Visible = False
        '
        'mnuIShowCorrectAnswer
        '
        Me.mnuIShowCorrectAnswer.Index = 9
        Me.mnuIShowCorrectAnswer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIShowCorrectAnswerYes, Me.mnuIShowCorrectAnswerNo})
        Me.mnuIShowCorrectAnswer.Text = "Show Correct Answer"
        Me.mnuIShowCorrectAnswer.Visible = False
        '
        'mnuIShowCorrectAnswerYes
        '
        Me.mnuIShowCorrectAnswerYes.Index = 0
        Me.mnuIShowCorrectAnswerYes.Text = "&Yes"
        '
        'mnuIShowCorrectAnswerNo
        '
        Me.mnuIShowCorrectAnswerNo.Index = 1
        Me.mnuIShowCorrectAnswerNo.Text = "&No"
        '
        'mnuISubmitResultsOption
        '
        Me.mnuISubmitResultsOption.Index = 10
        Me.mnuISubmitResultsOption.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIIncludeSubmitOption, Me.mnuIRemoveSubmitOption, Me.mnuISetEMailAddress, Me.MenuISubmitCGI, Me.MenuIResultstoDatabase, Me.MenuItem5, Me.MenuItem14, Me.MenuItem10})
        Me.mnuISubmitResultsOption.Text = "Submit Results &Option"
        '
        'mnuIIncludeSubmitOption
        '
        Me.mnuIIncludeSubmitOption.Checked = True
        Me.mnuIIncludeSubmitOption.Index = 0
        Me.mnuIIncludeSubmitOption.Text = "&Include"
        '
        'mnuIRemoveSubmitOption
        '
        Me.mnuIRemoveSubmitOption.Index = 1
        Me.mnuIRemoveSubmitOption.Text = "&Remove"
        '
        'mnuISetEMailAddress
        '
        Me.mnuISetEMailAddress.Index = 2
        Me.mnuISetEMailAddress.Text = "Set email address"
        '
        'MenuISubmitCGI
        '
        Me.MenuISubmitCGI.Index = 3
        Me.MenuISubmitCGI.Text = "Send results via CGI"
        '
        'MenuIResultstoDatabase
        '
        Me.MenuIResultstoDatabase.Index = 4
        Me.MenuIResultstoDatabase.Text = "Send to results data bank (QRM)"
        Me.MenuIResultstoDatabase.Visible = False
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 5
        Me.MenuItem5.Text = "Send results to my localhost"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 6
        Me.MenuItem14.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuISaveToFileYes, Me.mnuISaveToFileNo, Me.MnuISaveToFileAbout})
        Me.MenuItem14.Text = "Allow save results to file option?"
        '
        'mnuISaveToFileYes
        '
        Me.mnuISaveToFileYes.Checked = True
        Me.mnuISaveToFileYes.Index = 0
        Me.mnuISaveToFileYes.Text = "Yes"
        '
        'mnuISaveToFileNo
        '
        Me.mnuISaveToFileNo.Index = 1
        Me.mnuISaveToFileNo.Text = "No"
        '
        'MnuISaveToFileAbout
        '
        Me.MnuISaveToFileAbout.Index = 2
        Me.MnuISaveToFileAbout.Text = "About"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 7
        Me.MenuItem10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem26, Me.MenuItem27})
        Me.MenuItem10.Text = "Hide submit results button until the quiz has been completed"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 0
        Me.MenuItem26.Text = "Yes"
        '
        'MenuItem27
        '
        Me.MenuItem27.Checked = True
        Me.MenuItem27.Index = 1
        Me.MenuItem27.Text = "No"
        '
        'MnuIQuizFontSettings
        '
        Me.MnuIQuizFontSettings.Index = 11
        Me.MnuIQuizFontSettings.Text = "Quiz Font Settings"
        '
        'mnuIAdvanced
        '
        Me.mnuIAdvanced.Index = 12
        Me.mnuIAdvanced.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIAdvancedLanguage, Me.mnuIAdvancedFontColour, Me.mnuIAdvancedFontSize, Me.mnuIAdvancedReorderQuestionsManually, Me.mnuIAdvancedPartialMatching})
        Me.mnuIAdvanced.Text = "Answer Markers"
        '
        'mnuIAdvancedLanguage
        '
        Me.mnuIAdvancedLanguage.Index = 0
        Me.mnuIAdvancedLanguage.Text = "A), B), C) ..."
        '
        'mnuIAdvancedFontColour
        '
        Me.mnuIAdvancedFontColour.Checked = True
        Me.mnuIAdvancedFontColour.Index = 1
        Me.mnuIAdvancedFontColour.Text = "a), b), c) ..."
        '
        'mnuIAdvancedFontSize
        '
        Me.mnuIAdvancedFontSize.Index = 2
        Me.mnuIAdvancedFontSize.Text = "None"
        '
        'mnuIAdvancedReorderQuestionsManually
        '
        Me.mnuIAdvancedReorderQuestionsManually.Index = 3
        Me.mnuIAdvancedReorderQuestionsManually.Text = "None"
        Me.mnuIAdvancedReorderQuestionsManually.Visible = False
        '
        'mnuIAdvancedPartialMatching
        '
        Me.mnuIAdvancedPartialMatching.Index = 4
        Me.mnuIAdvancedPartialMatching.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIAdvancedPartialMatchingYes, Me.mnuIAdvancedPartialMatchingNo})
        Me.mnuIAdvancedPartialMatching.Text = "Allow &Partial Matching"
        Me.mnuIAdvancedPartialMatching.Visible = False
        '
        'mnuIAdvancedPartialMatchingYes
        '
        Me.mnuIAdvancedPartialMatchingYes.Index = 0
        Me.mnuIAdvancedPartialMatchingYes.Text = "&Yes"
        '
        'mnuIAdvancedPartialMatchingNo
        '
        Me.mnuIAdvancedPartialMatchingNo.Index = 1
        Me.mnuIAdvancedPartialMatchingNo.Text = "&No"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 13
        Me.MenuItem25.Text = "Quiz feedback options"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 14
        Me.MenuItem12.Text = "Gather Quiz Participant Data"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 15
        Me.MenuItem15.Text = "-"
        '
        'mnuIRestoreDefaultValues
        '
        Me.mnuIRestoreDefaultValues.Index = 16
        Me.mnuIRestoreDefaultValues.Text = "Restore all Default Values"
        '
        'mnuISecurity
        '
        Me.mnuISecurity.Index = 4
        Me.mnuISecurity.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIBrowserWindow, Me.mnuIQuizAccessRestrictions, Me.mnuIHideImmediateFeedback, Me.mnuISetQuizTimeout, Me.MenuIRefresh, Me.MenuItem100, Me.MenuItem13, Me.MenuItem16})
        Me.mnuISecurity.Text = "&Security"
        '
        'mnuIBrowserWindow
        '
        Me.mnuIBrowserWindow.Index = 0
        Me.mnuIBrowserWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIBrowserWindowFullscreen, Me.mnuIBrowserWindowMaxNoToolbar, Me.mnuIBrowserWindowNormal, Me.MenuItem9})
        Me.mnuIBrowserWindow.Text = "&Browser window configuration"
        Me.mnuIBrowserWindow.Visible = False
        '
        'mnuIBrowserWindowFullscreen
        '
        Me.mnuIBrowserWindowFullscreen.Index = 0
        Me.mnuIBrowserWindowFullscreen.Text = "&Fullscreen"
        Me.mnuIBrowserWindowFullscreen.Visible = False
        '
        'mnuIBrowserWindowMaxNoToolbar
        '
        Me.mnuIBrowserWindowMaxNoToolbar.Index = 1
        Me.mnuIBrowserWindowMaxNoToolbar.Text = "&Maximised with no toolbar"
        Me.mnuIBrowserWindowMaxNoToolbar.Visible = False
        '
        'mnuIBrowserWindowNormal
        '
        Me.mnuIBrowserWindowNormal.Checked = True
        Me.mnuIBrowserWindowNormal.Index = 2
        Me.mnuIBrowserWindowNormal.Text = "&Normal"
        Me.mnuIBrowserWindowNormal.Visible = False
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 3
        Me.MenuItem9.Text = "About"
        Me.MenuItem9.Visible = False
        '
        'mnuIQuizAccessRestrictions
        '
        Me.mnuIQuizAccessRestrictions.Index = 1
        Me.mnuIQuizAccessRestrictions.Text = "Quiz &Access Restrictions (Password)"
        '
        'mnuIHideImmediateFeedback
        '
        Me.mnuIHideImmediateFeedback.Index = 2
        Me.mnuIHideImmediateFeedback.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIHideImmediateFeedbackYes, Me.mnuIHideImmediateFeedbackNo})
        Me.mnuIHideImmediateFeedback.Text = "&Hide Immediate Quiz Feedback"
        Me.mnuIHideImmediateFeedback.Visible = False
        '
        'mnuIHideImmediateFeedbackYes
        '
        Me.mnuIHideImmediateFeedbackYes.Index = 0
        Me.mnuIHideImmediateFeedbackYes.Text = "&Yes"
        '
        'mnuIHideImmediateFeedbackNo
        '
        Me.mnuIHideImmediateFeedbackNo.Checked = True
        Me.mnuIHideImmediateFeedbackNo.Index = 1
        Me.mnuIHideImmediateFeedbackNo.Text = "&No"
        '
        'mnuISetQuizTimeout
        '
        Me.mnuISetQuizTimeout.Index = 3
        Me.mnuISetQuizTimeout.Text = "Set Quiz Timeout"
        '
        'MenuIRefresh
        '
        Me.MenuIRefresh.Index = 4
        Me.MenuIRefresh.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuRefreshYes, Me.MenuRefreshNo, Me.MenuAboutRefresh})
        Me.MenuIRefresh.Text = "Allow browser refresh?"
        '
        'MenuRefreshYes
        '
        Me.MenuRefreshYes.Index = 0
        Me.MenuRefreshYes.Text = "Yes"
        '
        'MenuRefreshNo
        '
        Me.MenuRefreshNo.Checked = True
        Me.MenuRefreshNo.Index = 1
        Me.MenuRefreshNo.Text = "No"
        '
        'MenuAboutRefresh
        '
        Me.MenuAboutRefresh.Index = 2
        Me.MenuAboutRefresh.Text = "About"
        '
        'MenuItem100
        '
        Me.MenuItem100.Index = 5
        Me.MenuItem100.Text = "Quiz Feedback Options"
        Me.MenuItem100.Visible = False
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 6
        Me.MenuItem13.Text = "Copy Protection"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 7
        Me.MenuItem16.Text = "Block Quiz Repeat"
        Me.MenuItem16.Visible = False
        '
        'mnuIEBook
        '
        Me.mnuIEBook.Index = 5
        Me.mnuIEBook.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIAddQuizToEBook, Me.mnuIViewEBokk, Me.MenuICompileExe, Me.MenuICompileEBookCollection})
        Me.mnuIEBook.Text = "&Ebook"
        '
        'mnuIAddQuizToEBook
        '
        Me.mnuIAddQuizToEBook.Index = 0
        Me.mnuIAddQuizToEBook.Text = "&Add this quiz to my Ebook Collection"
        '
        'mnuIViewEBokk
        '
        Me.mnuIViewEBokk.Index = 1
        Me.mnuIViewEBokk.Text = "&View my Ebook Collection"
        '
        'MenuICompileExe
        '
        Me.MenuICompileExe.Index = 2
        Me.MenuICompileExe.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.MenuICompileExe.Text = "Compile, save and view this quiz as an .exe"
        '
        'MenuICompileEBookCollection
        '
        Me.MenuICompileEBookCollection.Index = 3
        Me.MenuICompileEBookCollection.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.MenuICompileEBookCollection.Text = "Compile and save my EBook collection"
        '
        'mnuIQuestionBank
        '
        Me.mnuIQuestionBank.Index = 6
        Me.mnuIQuestionBank.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuIPutQuestions, Me.mnuIGetQuestions, Me.MenuIBackupDB, Me.MenuIRestoreDB})
        Me.mnuIQuestionBank.Text = "Question &Bank"
        '
        'mnuIPutQuestions
        '
        Me.mnuIPutQuestions.Index = 0
        Me.mnuIPutQuestions.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnuIPutQuestions.Text = "&Put these questions in the Question Bank"
        '
        'mnuIGetQuestions
        '
        Me.mnuIGetQuestions.Index = 1
        Me.mnuIGetQuestions.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.mnuIGetQuestions.Text = "&Get questions from the Question Bank"
        '
        'MenuIBackupDB
        '
        Me.MenuIBackupDB.Index = 2
        Me.MenuIBackupDB.Text = "Backup quiz database"
        '
        'MenuIRestoreDB
        '
        Me.MenuIRestoreDB.Index = 3
        Me.MenuIRestoreDB.Text = "Restore quiz database"
        '
        'mnuIFormat
        '
        Me.mnuIFormat.Index = 7
        Me.mnuIFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuISinglePage, Me.mnuISingleQuestion, Me.mnuIRevision, Me.mnuIPlaytime})
        Me.mnuIFormat.Text = "Quiz Format"
        '
        'mnuISinglePage
        '
        Me.mnuISinglePage.Checked = True
        Me.mnuISinglePage.Index = 0
        Me.mnuISinglePage.Text = "Single Page Template"
        '
        'mnuISingleQuestion
        '
        Me.mnuISingleQuestion.Index = 1
        Me.mnuISingleQuestion.Text = "Single Question Template"
        '
        'mnuIRevision
        '
        Me.mnuIRevision.Index = 2
        Me.mnuIRevision.Text = "Revision Template"
        '
        'mnuIPlaytime
        '
        Me.mnuIPlaytime.Index = 3
        Me.mnuIPlaytime.Text = "Playtime Template"
        '
        'MnuImport
        '
        Me.MnuImport.Index = 8
        Me.MnuImport.Text = "QRM Login"
        Me.MnuImport.Visible = False
        '
        'MenuIQuizImport
        '
        Me.MenuIQuizImport.Index = 9
        Me.MenuIQuizImport.Text = "Quiz Import"
        '
        'MnuIHelp
        '
        Me.MnuIHelp.Index = 10
        Me.MnuIHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuIAbout, Me.MnuIHelpTopic})
        Me.MnuIHelp.Text = "Help"
        '
        'MnuIAbout
        '
        Me.MnuIAbout.Index = 0
        Me.MnuIAbout.Text = "&About"
        '
        'MnuIHelpTopic
        '
        Me.MnuIHelpTopic.Index = 1
        Me.MnuIHelpTopic.Text = "&Help"
        '
        'imgListBaseForm
        '
        Me.imgListBaseForm.ImageStream = CType(resources.GetObject("imgListBaseForm.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListBaseForm.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListBaseForm.Images.SetKeyName(0, "")
        Me.imgListBaseForm.Images.SetKeyName(1, "")
        Me.imgListBaseForm.Images.SetKeyName(2, "")
        Me.imgListBaseForm.Images.SetKeyName(3, "")
        Me.imgListBaseForm.Images.SetKeyName(4, "")
        Me.imgListBaseForm.Images.SetKeyName(5, "")
        Me.imgListBaseForm.Images.SetKeyName(6, "")
        Me.imgListBaseForm.Images.SetKeyName(7, "")
        Me.imgListBaseForm.Images.SetKeyName(8, "")
        Me.imgListBaseForm.Images.SetKeyName(9, "")
        Me.imgListBaseForm.Images.SetKeyName(10, "table.bmp")
        '
        'tlbBaseForm
        '
        Me.tlbBaseForm.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbBaseForm.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlbBOpenQuiz, Me.tlbBSaveQuiz, Me.tlbBSeperator_01, Me.tlbBGoFirstQuestion, Me.tlbBPreviousQuestion, Me.tlbBNextQuestion, Me.tlbBGoLastQuestion, Me.tlbBSeparator_02, Me.tlbBAddAnswer, Me.tlbBInsertImage, Me.tlbBDeleteQuestion, Me.Import, Me.tlbBSeparator_03, Me.tlbBViewQuiz})
        Me.tlbBaseForm.ButtonSize = New System.Drawing.Size(53, 36)
        Me.tlbBaseForm.DropDownArrows = True
        Me.tlbBaseForm.ImageList = Me.imgListBaseForm
        Me.tlbBaseForm.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.tlbBaseForm.Location = New System.Drawing.Point(0, 0)
        Me.tlbBaseForm.Margin = New System.Windows.Forms.Padding(2)
        Me.tlbBaseForm.Name = "tlbBaseForm"
        Me.tlbBaseForm.ShowToolTips = True
        Me.tlbBaseForm.Size = New System.Drawing.Size(836, 50)
        Me.tlbBaseForm.TabIndex = 1
        '
        'tlbBOpenQuiz
        '
        Me.tlbBOpenQuiz.ImageIndex = 5
        Me.tlbBOpenQuiz.Name = "tlbBOpenQuiz"
        Me.tlbBOpenQuiz.Text = "Open Quiz"
        Me.tlbBOpenQuiz.ToolTipText = "Open an existing quiz."
        '
        'tlbBSaveQuiz
        '
        Me.tlbBSaveQuiz.ImageIndex = 6
        Me.tlbBSaveQuiz.Name = "tlbBSaveQuiz"
        Me.tlbBSaveQuiz.Text = "Save"
        Me.tlbBSaveQuiz.ToolTipText = "Save the current quiz."
        '
        'tlbBSeperator_01
        '
        Me.tlbBSeperator_01.Name = "tlbBSeperator_01"
        Me.tlbBSeperator_01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlbBGoFirstQuestion
        '
        Me.tlbBGoFirstQuestion.ImageIndex = 2
        Me.tlbBGoFirstQuestion.Name = "tlbBGoFirstQuestion"
        Me.tlbBGoFirstQuestion.Text = "Go First"
        Me.tlbBGoFirstQuestion.ToolTipText = "Go to the first question in this quiz."
        '
        'tlbBPreviousQuestion
        '
        Me.tlbBPreviousQuestion.ImageIndex = 1
        Me.tlbBPreviousQuestion.Name = "tlbBPreviousQuestion"
        Me.tlbBPreviousQuestion.Text = "Previous"
        Me.tlbBPreviousQuestion.ToolTipText = "Go to the previous question."
        '
        'tlbBNextQuestion
        '
        Me.tlbBNextQuestion.ImageIndex = 0
        Me.tlbBNextQuestion.Name = "tlbBNextQuestion"
        Me.tlbBNextQuestion.Text = "Next"
        Me.tlbBNextQuestion.ToolTipText = "Go to the next question."
        '
        'tlbBGoLastQuestion
        '
        Me.tlbBGoLastQuestion.ImageIndex = 3
        Me.tlbBGoLastQuestion.Name = "tlbBGoLastQuestion"
        Me.tlbBGoLastQuestion.Text = "Go Last"
        Me.tlbBGoLastQuestion.ToolTipText = "Go to the last question in this quiz."
        '
        'tlbBSeparator_02
        '
        Me.tlbBSeparator_02.Name = "tlbBSeparator_02"
        Me.tlbBSeparator_02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlbBAddAnswer
        '
        Me.tlbBAddAnswer.ImageIndex = 9
        Me.tlbBAddAnswer.Name = "tlbBAddAnswer"
        Me.tlbBAddAnswer.Text = "Add Answer"
        Me.tlbBAddAnswer.ToolTipText = "Add another answer to the current question."
        '
        'tlbBInsertImage
        '
        Me.tlbBInsertImage.ImageIndex = 8
        Me.tlbBInsertImage.Name = "tlbBInsertImage"
        Me.tlbBInsertImage.Text = "Add Image"
        Me.tlbBInsertImage.ToolTipText = "Add an image to this question."
        Me.tlbBInsertImage.Visible = False
        '
        'tlbBDeleteQuestion
        '
        Me.tlbBDeleteQuestion.ImageIndex = 7
        Me.tlbBDeleteQuestion.Name = "tlbBDeleteQuestion"
        Me.tlbBDeleteQuestion.Text = "Delete question"
        Me.tlbBDeleteQuestion.ToolTipText = "Delete a question from the quiz."
        '
        'Import
        '
        Me.Import.ImageIndex = 10
        Me.Import.Name = "Import"
        Me.Import.Text = "Quiz Import"
        Me.Import.ToolTipText = "Import questions and answers from an external source."
        Me.Import.Visible = False
        '
        'tlbBSeparator_03
        '
        Me.tlbBSeparator_03.Name = "tlbBSeparator_03"
        Me.tlbBSeparator_03.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlbBViewQuiz
        '
        Me.tlbBViewQuiz.DropDownMenu = Me.cMnuBrowsers
        Me.tlbBViewQuiz.ImageIndex = 4
        Me.tlbBViewQuiz.Name = "tlbBViewQuiz"
        Me.tlbBViewQuiz.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.tlbBViewQuiz.Text = "View Quiz"
        Me.tlbBViewQuiz.ToolTipText = "View entire quiz with your default browser."
        '
        'BaseForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(836, 391)
        Me.Controls.Add(Me.tlbBaseForm)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuBaseMenu
        Me.Name = "BaseForm"
        Me.Text = "BaseForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
