''' <summary>
''' Question and answer weighting; OK stores the three boxes in the settings.
''' </summary>
Public Class WeightSettings

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        My.Settings.QweightQ = CheckBox1.Checked
        My.Settings.AweightA = CheckBox2.Checked
        My.Settings.conResponsecon = CheckBox3.Checked
        My.Settings.Save()
        Me.Close()
    End Sub

End Class
