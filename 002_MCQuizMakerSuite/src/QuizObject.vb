''' <summary>
''' The quiz being made. Count stays -1 while the quiz holds no question.
''' </summary>
Public Class QuizObject
    Public Count As Integer = -1
    Public QuizFeedback As Boolean = True
    Public ShowCorrectAnswer As Boolean
    Public FeedbackChoices As String
    Public TemplateVersion As String
    Public QuizTitle As String
    Public SavedFileToLocation As String

    ''' <summary>Returns the text without its HTML tags.</summary>
    Public Function StripHTML(ByVal Text As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(Text, "<[^>]*>", "")
    End Function
End Class
