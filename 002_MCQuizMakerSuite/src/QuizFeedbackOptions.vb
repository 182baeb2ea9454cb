''' <summary>
''' The quiz feedback options; the caller reads the boxes once the dialog closes.
''' </summary>
Public Class QuizFeedbackOptions

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

End Class
