''' <summary>
''' Shows the page at EBookPath in a browser control. The path is read on load, so it must be set
''' before the form is shown.
''' </summary>
Public Class EBookView
    Private Sub EBookView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate("file:///" & EBookPath)
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub
End Class
