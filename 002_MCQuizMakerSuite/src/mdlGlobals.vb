''' <summary>
''' The program-wide settings and state, and the program's start.
''' </summary>
Module mdlGlobals

    'Folders
    Public UserProjectsFolder As String
    Public UserTempFolder As String
    Public CommonApplicationFolder As String
    Public CommonFilesFolder As String

    'Language of the quiz and of the authoring interface
    Public LangChoice As String
    Public LangChoiceInterface As String
    Public ResourcesManager As System.Resources.ResourceManager

    'The quiz being made
    Public MCQuizObj As QuizObject
    Public CurrentQuizObject As QuizObject
    Public TempHTMLFile As String
    Public SaveOption As Integer
    Public Zipper As Boolean
    Public scorm As Boolean
    Public SCORMPath As String
    Public HTABlocker As Boolean
    Public MyBrowserIE As Boolean
    Public ViewerSelected As Boolean
    Public ReleaseMe As Boolean
    Public BackGroundWorkerSuccess As Boolean
    Public woof As Integer

    'Browser paths, empty when not installed
    Public DefaultBrowser As String
    Public IEBrowser As String
    Public Netscape4xBrowser As String
    Public Netscape67xBrowser As String
    Public FireFoxBrowser As String
    Public MozillaBrowser As String
    Public Netscape9Browser As String
    Public OperaBrowser As String
    Public SafariBrowser As String
    Public ChromeBrowser As String
    Public EDGEBrowser As Boolean
    Public m_ProgramType As Integer

    'Results database (QRM)
    Public DataBaseSaveOption As Boolean
    Public DataBaseUserName As String

    'Quiz feedback options and weighting
    Public QuizCloseButton As Boolean
    Public MultipleAnswers As Boolean
    Public HideQuestionHints As Boolean
    Public RemoveCalculateResultsButton As Boolean
    Public scoreEnd As Boolean
    Public weightQ As Boolean
    Public weightA As Boolean
    Public conResponse As Boolean

    'Message forms and the e-book
    Public FeedBack As Boolean
    Public ShowEBook As Boolean
    Public EBookPath As String
    Public EBookCollectionSave As Boolean
    Public customImage As Boolean

    'Registration
    Public reCheck As Boolean
    Public orderNr As String

    ''' <summary>
    ''' Sets the language and the folders, makes sure the user's and the shared files are there,
    ''' finds the default browser and runs the main window. A language chosen before (LangChoice)
    ''' is kept.
    ''' </summary>
    Public Sub Main()
        If LangChoice = "" Then LangChoice = "en"
        LangChoiceInterface = LangChoice

        UserProjectsFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\My Quizzes"
        UserTempFolder = UserProjectsFolder & "\Resources\Temp"
        CommonApplicationFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        CommonFilesFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)

        MCQuizObj = New QuizObject
        CurrentQuizObject = MCQuizObj
        ResourcesManager = My.Resources.ResourceManager

        FirstorNewRun()
        mustBeThereFiles()
        FindDefaultBrowser()

        Application.Run(New BaseForm)
    End Sub

End Module
