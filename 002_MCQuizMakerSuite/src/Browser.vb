''' <summary>
''' A browser program and the pattern of its command line, such as exe -url "location", where exe
''' stands for the browser and location for the page to open.
''' </summary>
Public Class Browser
    Private ReadOnly m_Path As String

    Public Property LaunchPattern As String

    Public Sub New(ByVal Path As String)
        m_Path = Path
    End Sub

    Public Sub Launch(ByVal Location As String)
        Process.Start(m_Path, Replace(Mid(LaunchPattern, Len("exe") + 1), "location", Location).Trim())
    End Sub
End Class
