' Dialog, temp-file and resource helpers for the quiz maker. The open and save dialogs return the
' chosen path, or the literal string "Cancel" when the user backs out, so callers must test for
' that value. The save dialog and the temp-file writers read shared module-level state such as
' SaveOption, Zipper, SCORM, MyBrowserIE and UserProjectsFolder. They write results back to
' SCORMPath, TempHTMLFile and CurrentQuizObject.SavedFileToLocation for later steps to use.
' GetResourceFile reads embedded text resources from the application executable.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Security.Cryptography
Imports Scripting
Imports System.Text
Imports System.Xml

Partial Module mdlFileAccess

    ''' <summary>
    ''' Holds the assembly most recently loaded by GetResourceFile; each call replaces it.
    ''' </summary>
    Dim m_TargetAssembly As System.Reflection.Assembly

    ''' <summary>
    ''' Shows an open dialog for quiz files and returns the selected full path, or "Cancel" if the
    ''' dialog was cancelled.
    ''' </summary>
    Public Function OpenQuizCommonDialog(ByVal Extension As String, ByVal Filter As String, ByVal FilterIndex As Integer, ByVal Filename As String, ByVal InitialFolder As String) As String
        Dim F As System.Windows.Forms.OpenFileDialog
        F = New System.Windows.Forms.OpenFileDialog
        F.AddExtension = True
        F.CheckPathExists = True
        F.DefaultExt = Extension
        F.FileName = ""
        ' The filter list is fixed, so FilterIndex 1 selects *.MCQuiz and 2 selects the older
        ' *MC.html files.
        F.Filter = "Multiple Choice files (*.MCQuiz)|*.MCQuiz|Old Multiple Choice Files (*MC.html)|*MC.html"
        F.FilterIndex = FilterIndex
        F.InitialDirectory = InitialFolder
        F.Title = "Open Quiz"

        If F.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            F.Dispose()
            Return "Cancel"
        Else
            System.Windows.Forms.Application.DoEvents()
            Return F.FileName
        End If

    End Function
    ''' <summary>
    ''' Asks for a save location whose filter depends on SaveOption, Zipper and SCORM, confirms any
    ''' overwrite, remembers the folder, and returns the path or "Cancel".
    ''' </summary>
    Public Function SaveQuizCommonDialog(ByVal Extension As String, ByVal Filter As String, ByVal FilterIndex As Integer, ByVal Filename As String, ByVal InitialFolder As String, ByVal OverwritePrompt As Boolean) As String

        Dim Message As String

        'Fix for Vista
        If SaveOption <> 0 Then
            ' For any export other than the native format, the dialog starts in the last-used save
            ' folder if one is stored and still exists; "C:\" counts as no stored folder.
            If My.Settings.SaveToFolder <> "C:\" Then
                If My.Computer.FileSystem.DirectoryExists(My.Settings.SaveToFolder) Then
                    InitialFolder = My.Settings.SaveToFolder
                End If
            End If
        End If

        Dim F As System.Windows.Forms.SaveFileDialog
        Dim Holder As String
        Dim ShowMe As Integer

' Control jumps back here when a native-format save lands outside the projects folder, so the
' dialog is rebuilt and shown again.
vistaticker:

        Dim ClickLocation As Scripting.FileSystemObject
        ClickLocation = New Scripting.FileSystemObject
        F = New System.Windows.Forms.SaveFileDialog
        Holder = mdlFileAccess.FileNameCheck(Filename)
        Filename = Holder
        F.AddExtension = True
        F.CheckPathExists = True
        F.DefaultExt = Extension
        F.FileName = Filename

        Dim NewExt As String
        ' Base name without extension, used for zip output; for example "Quiz1.MCQuiz" becomes
        ' "Quiz1.zip".
        NewExt = Path.GetFileNameWithoutExtension(Holder)

        If Zipper And SaveOption = 1 Then F.FileName = NewExt & ".zip"
        If Zipper And SaveOption = 1 Then Filter = "ZIP files (*.zip)|*.zip"
        If Zipper And SaveOption = 2 Then F.FileName = NewExt & ".zip"
        If Zipper And SaveOption = 2 Then Filter = "ZIP files (*.zip)|*.zip"

        ' The filter assignments run in order and the last match wins, so SCORM or Zipper always
        ' forces the ZIP filter regardless of SaveOption.
        If SaveOption = 0 Then Filter = "Multiple Choice files (*.MCQuiz)|*.MCQuiz"
        If SaveOption = 1 Then Filter = "HTML files (*.html)|*.html"
        If SaveOption = 2 Then Filter = "HTML files (*.html)|*.html"
        If SaveOption = 3 Then Filter = "MHT files (*.mht)|*.mht"
        If SaveOption = 4 Then Filter = "PHP files (*.php)|*.php"
        If SaveOption = 5 Then Filter = "PHP files (*.php)|*.php"
        If SaveOption = 15 Then Filter = "EXE files (*.exe)|*.exe"
        If SaveOption = 8 Then Filter = "EXE files (*.exe)|*.exe"
        If SCORM Then Filter = "ZIP files (*.zip)|*.zip"
        If Zipper Then Filter = "ZIP files (*.zip)|*.zip"
        F.Filter = Filter
        F.FilterIndex = FilterIndex
        F.InitialDirectory = InitialFolder
        ' The built-in overwrite prompt is turned off because the code below asks itself, using
        ' German text when the interface language is "de".
        F.OverwritePrompt = False
        F.Title = "Save Quiz"

        ShowMe = F.ShowDialog

        If ShowMe <> Windows.Forms.DialogResult.Cancel Then

            If My.Computer.FileSystem.FileExists(F.FileName) Then
                Message = F.FileName & " already exists." & vbNewLine & "Do you want to replace it?"
                If LangChoiceInterface = "de" Then Message = F.FileName & " ist bereits vorhanden." & vbNewLine & "Möchten Sie sie ersetzen?"
                If MessageBox.Show(Message, "Warning", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Return "Cancel"
                End If
            End If
        ElseIf ShowMe = Windows.Forms.DialogResult.Cancel Then
            Return "Cancel"
        End If

        ' The chosen folder is persisted so the next non-native export opens there.
        My.Settings.SaveToFolder = My.Computer.FileSystem.GetParentPath(F.FileName)
        My.Settings.Save()
        ' END Fix for Vista

        Dim vistaticker As Integer
        ' Exports skip the folder check and return immediately, with SCORMPath set to the chosen
        ' file.
        If SaveOption <> 0 Then
            SCORMPath = F.FileName
            SaveQuizCommonDialog = F.FileName
            Exit Function
        End If
        Dim newfolder As String
        newfolder = My.Computer.FileSystem.GetParentPath(F.FileName)
        ' A native save into InitialFolder is accepted as is.
        If newfolder = InitialFolder Then
            SCORMPath = F.FileName
            SaveQuizCommonDialog = F.FileName
            Exit Function
        End If
        ' The counter has no initializer, so its value survives the GoTo. The first two saves
        ' outside the folder show a message and retry; on the third, the custom projects folder is
        ' dropped in favour of Documents\My Quizzes and the path is accepted.
        vistaticker = vistaticker + 1
        If vistaticker > 2 Then
            vistaticker = 0
            My.Settings.UserCustomProjectsFolder = False
            My.Settings.Save()
            UserProjectsFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\My Quizzes"
            UserTempFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\My Quizzes\Resources\Temp"
            SCORMPath = F.FileName
            SaveQuizCommonDialog = F.FileName
            Exit Function
        End If
        ' Shows the resource message, then returns to the label to reopen the dialog.
        Dim ShowThisMessage As New MessageFormOK
        Dim vistamessage As String
        vistamessage = ResourcesManager.GetString("MessCatchAllSeven.Text")
        ShowThisMessage.Label1.Text = vistamessage
        ShowThisMessage.ShowDialog()
        F = Nothing
        GoTo vistaticker
    End Function
    ''' <summary>
    ''' Writes quiz HTML to temp.html in the projects folder and records it as the current temp
    ''' file. When the IE viewer path applies, it also builds index.hta and points TempHTMLFile
    ''' there. It always returns Nothing.
    ''' </summary>
    Public Function SaveTempFile(ByVal Text As String) As String

        Dim IEFile As String
        Dim MYFILE As String
        Dim HTAFile As String
        Dim FileWrite As StreamWriter
        Dim WtrUser As StreamWriter
        Dim UserQuizFolder As String
        Dim FinishedModTitle As String

        UserQuizFolder = UserProjectsFolder
        MYFILE = UserQuizFolder & "\temp.html"

        If HTABlocker = False Then

            ' ViewerSelected is cleared, so index.hta is rebuilt only once per selection. Later
            ' calls still point at the existing HTA through the check further down.
            If MyBrowserIE And ViewerSelected And SaveOption <> 8 And SaveOption <> 9 Then

                ViewerSelected = False
                IEFile = My.Resources.index
                FinishedModTitle = MCQuizObj.StripHTML(MCQuizObj.QuizTitle)
                IEFile = Replace(IEFile, "My HTML Application", FinishedModTitle)
                ' The match ignores case. FULL=1 maximises the HTA window, and FULL=2 also removes
                ' its caption and system menu; Replace changes every "normal" in the template.
                If InStr(LCase(Text), LCase("FULL=1")) Then
                    IEFile = Replace(IEFile, "normal", "maximize")
                End If
                If InStr(LCase(Text), LCase("FULL=2")) Then
                    IEFile = Replace(IEFile, "normal", "maximize")
                End If
                If InStr(LCase(Text), LCase("FULL=2")) Then
                    IEFile = Replace(IEFile, "CAPTION='yes'", "CAPTION='no'")
                    IEFile = Replace(IEFile, "SYSMENU='yes'", "SYSMENU='no'")
                End If
                ' The page's own full-screen flags are reset to 0 and the frame reference is made
                ' direct, since the HTA window now handles those.
                Text = Replace(Text, "parent.framer1", "framer1")
                Text = Replace(Text, "FULL=1;", "FULL=0;")
                Text = Replace(Text, "FULL=2;", "FULL=0;")
                HTAFile = UserQuizFolder & "\index.hta"
                If My.Computer.FileSystem.FileExists(HTAFile) Then My.Computer.FileSystem.DeleteFile(HTAFile)
                WtrUser = New StreamWriter(HTAFile)
                WtrUser.WriteLine(IEFile)
                WtrUser.Close()
            End If
        End If

        ' temp.html is written on every call, whether or not an HTA was produced.
        FileWrite = New StreamWriter(MYFILE)
        FileWrite.WriteLine(Text)
        FileWrite.Close()
        TempHTMLFile = MYFILE

        Try
            CurrentQuizObject.SavedFileToLocation = MYFILE
        Catch

        End Try

        ' This check omits ViewerSelected, so a previously built index.hta becomes the target even
        ' on calls that did not rebuild it.
        If HTABlocker = False Then
            If MyBrowserIE And SaveOption <> 8 And SaveOption <> 9 Then

                MYFILE = UserQuizFolder & "\index.hta"
                TempHTMLFile = MYFILE
                Try
                    CurrentQuizObject.SavedFileToLocation = MYFILE
                Catch

                End Try
            End If
        End If

        SaveTempFile = Nothing

    End Function
    ''' <summary>
    ''' Writes the text to temp.txt in the projects folder, replacing any earlier copy, and returns
    ''' Nothing.
    ''' </summary>
    Public Function SaveTextTempFile(ByVal Text As String) As String

        Dim MYFILE As String
        Dim FileWrite As StreamWriter
        Dim UserQuizFolder As String

        UserQuizFolder = UserProjectsFolder
        MYFILE = UserQuizFolder & "\temp.txt"

        FileWrite = New StreamWriter(MYFILE)
        FileWrite.WriteLine(Text)
        FileWrite.Close()
        SaveTextTempFile = Nothing

    End Function
    ''' <summary>
    ''' Writes the text as UTF-16 to temp.html in the temp folder, creating the folder first if
    ''' needed, and records that path on the current quiz.
    ''' </summary>
    Public Function SaveCodedTempFile(ByVal Text As String) As String

        Dim MYFILE As String
        Dim FileWrite As StreamWriter
        Dim UserQuizFolder As String

        UserQuizFolder = UserProjectsFolder

        If My.Computer.FileSystem.DirectoryExists(UserTempFolder) = False Then
            My.Computer.FileSystem.CreateDirectory(UserTempFolder)
        End If

        MYFILE = UserTempFolder & "\temp.html"

        FileWrite = New StreamWriter(MYFILE, False, New System.Text.UnicodeEncoding)
        FileWrite.WriteLine(Text)
        FileWrite.Close()
        CurrentQuizObject.SavedFileToLocation = MYFILE
        SaveCodedTempFile = Nothing

    End Function
    ''' <summary>
    ''' Writes the text to tempPHP.html in the projects folder and records that path on the current
    ''' quiz.
    ''' </summary>
    Public Function SaveTempPHPFile(ByVal Text As String) As String

        Dim MYFILE As String
        Dim FileWrite As StreamWriter
        Dim UserQuizFolder As String

        UserQuizFolder = UserProjectsFolder

        MYFILE = UserQuizFolder & "\tempPHP.html"

        FileWrite = New StreamWriter(MYFILE)
        FileWrite.WriteLine(Text)
        FileWrite.Close()
        CurrentQuizObject.SavedFileToLocation = MYFILE
        SaveTempPHPFile = Nothing

    End Function
    ''' <summary>
    ''' Loads the application executable as an assembly and returns the embedded resource
    ''' "MC_Quiz_Maker_Suite." plus ResourceName as text. It returns an empty string when no such
    ''' resource exists.
    ''' </summary>
    Public Function GetResourceFile(ByVal ResourceName As String) As String

        Dim TargetString As String
        Dim TargetResourceStream As System.IO.Stream
        Dim TargetRessourcePath As String

        TargetRessourcePath = ResourceName

        Dim LocString As String
        LocString = System.Windows.Forms.Application.StartupPath
        ' The startup path loses its last three characters before "\bin\Multiple Choice.exe" is
        ' appended to build the executable's path.
        LocString = LocString.Substring(0, LocString.Length - 3)


        TargetString = LocString & "\bin\Multiple Choice.exe"
        m_TargetAssembly = System.Reflection.Assembly.LoadFile(TargetString)
        TargetResourceStream = m_TargetAssembly.GetManifestResourceStream("MC_Quiz_Maker_Suite." & TargetRessourcePath)

        System.Windows.Forms.Application.DoEvents()

        TargetString = ""
        ' A missing resource yields a null stream, which leaves the result empty instead of
        ' failing on read.
        If Not TargetResourceStream Is Nothing Then
            Dim RessourceReader As New System.IO.StreamReader(TargetResourceStream)
            TargetString = RessourceReader.ReadToEnd
            RessourceReader.Close()
        End If

        Return TargetString


    End Function

    '*******************************************************************************
    '   OpenXMLCommonDialog
    '
    ' Purpose:   Queries the user for a quiz language file
    '
    ' Inputs:    FilterIndex - determines which filter is used in open dialog
    '                          example: 1
    '
    ' Outputs:   Returns the full pathname of the selected file from common dialog
    '
    Public Function OpenXMLCommonDialog(ByVal Extension As String, ByVal Filter As String, ByVal FilterIndex As Integer, ByVal Filename As String, ByVal InitialFolder As String) As String

        Dim F As System.Windows.Forms.OpenFileDialog
        F = New System.Windows.Forms.OpenFileDialog

        F.AddExtension = True
        F.CheckPathExists = True
        F.DefaultExt = Extension
        ' Unlike OpenQuizCommonDialog, this dialog starts with the supplied Filename already
        ' filled in.
        F.FileName = Filename
        F.Filter = "Quiz language files (*.xml)|*.xml"

        F.FilterIndex = FilterIndex
        F.InitialDirectory = InitialFolder
        F.Title = "Open Quiz"

        ' As with the quiz dialog, the literal "Cancel" signals that no file was chosen.
        If F.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            F.Dispose()
            Return "Cancel"
        Else
            System.Windows.Forms.Application.DoEvents()
            Return F.FileName
        End If

    End Function
    ''' <summary>
    ''' Writes the text to the given path, replacing any existing file and adding a trailing
    ''' newline, and returns Nothing.
    ''' </summary>
    Public Function SaveNewXMLFile(ByVal Text As String, ByVal FileLocation As String) As String

        Dim MYFILE As String
        Dim FileWrite As StreamWriter

        MYFILE = FileLocation

        FileWrite = New StreamWriter(MYFILE)
        FileWrite.WriteLine(Text)
        FileWrite.Close()

        SaveNewXMLFile = Nothing

    End Function
End Module
