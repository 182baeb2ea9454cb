' Example: a form hosting a ThumbnailPanel; each image path given on the command line is added,
' and what the panel reports is written to the console.
Module Program

    Private WithEvents Panel As New ThumbnailPanel With {.Dock = DockStyle.Fill}

    Sub Main(ByVal args() As String)
        Dim frm As New Form With {.Text = "ThumbnailPanel example", .Width = 420, .Height = 440}
        frm.Controls.Add(Panel)
        For Each path As String In args
            If Not Panel.AddPicture(path) Then Console.WriteLine("Refused: " & path)
        Next
        Application.Run(frm)
    End Sub

    Private Sub Panel_ThumbnailAdded(ByVal ThumbnailCount As Integer) Handles Panel.ThumbnailAdded
        Console.WriteLine("Tiles added: " & ThumbnailCount)
    End Sub

    Private Sub Panel_ThumbnailSingleClick(ByVal Sender As Object, ByVal e As EventArgs, ByVal Info As ThumbnailPanel.ThumbInfo) Handles Panel.ThumbnailSingleClick
        Console.WriteLine("Clicked: " & Info.Filename & " in " & Info.Filepath)
    End Sub

    Private Sub Panel_ThumbnailDoubleClick(ByVal Sender As Object, ByVal e As EventArgs, ByVal Info As ThumbnailPanel.ThumbInfo) Handles Panel.ThumbnailDoubleClick
        Console.WriteLine("Double-clicked: " & Info.Filename & " in " & Info.Filepath)
    End Sub

End Module
