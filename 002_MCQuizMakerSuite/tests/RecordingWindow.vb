Imports System.Reflection

''' <summary>
''' A main window made as the program's own forms make one, derived from BaseForm and filling its
''' hooks. This one records each hook call; BeforeView is what ViewQuizButtonBefore does.
''' </summary>
Public Class RecordingWindow
    Inherits BaseForm

    Public ReadOnly Calls As New List(Of String)
    Public BeforeView As Action = Sub()
                                  End Sub

    Public Overrides Sub OpenQuizButton()
        Calls.Add("OpenQuiz")
    End Sub

    Public Overrides Sub SaveQuizButton()
        Calls.Add("SaveQuiz")
    End Sub

    Public Overrides Sub GoToFirstQuestionButton()
        Calls.Add("First")
    End Sub

    Public Overrides Sub GoToPreviousQuestionButton()
        Calls.Add("Previous")
    End Sub

    Public Overrides Sub GoToNextQuestionButton()
        Calls.Add("Next")
    End Sub

    Public Overrides Sub GoToLastQuestionButton()
        Calls.Add("Last")
    End Sub

    Public Overrides Sub AddAnswerButton()
        Calls.Add("AddAnswer")
    End Sub

    Public Overrides Sub AddImageToQuestionButton()
        Calls.Add("AddImage")
    End Sub

    Public Overrides Sub DeleteQuestionButton()
        Calls.Add("DeleteQuestion")
    End Sub

    Public Overrides Sub ViewQuizButtonBefore()
        Calls.Add("ViewBefore")
        BeforeView()
    End Sub

    Public Overrides Sub ViewQuizButtonAfter()
        Calls.Add("ViewAfter")
    End Sub

    Public Overrides Sub QuizImportButton()
        Calls.Add("QuizImport")
    End Sub

    ''' <summary>Clicks the toolbar button at this position.</summary>
    Public Sub Press(ByVal Index As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tlbBaseForm, {New ToolBarButtonClickEventArgs(tlbBaseForm.Buttons(Index))})
    End Sub

    ''' <summary>The menu item of this name.</summary>
    Public Function Item(ByVal Name As String) As MenuItem
        Return CType(GetType(BaseForm).GetProperty(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me), MenuItem)
    End Function

End Class
