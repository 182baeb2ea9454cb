''' <summary>
''' A message in Label1 with an OK button.
''' </summary>
Public Class MessageFormOK

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub

End Class
