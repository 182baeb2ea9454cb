''' <summary>
''' Tells the user where the ebook was saved and asks whether to view it, in German when
''' LangChoiceInterface is "de" and in English for any other value. Yes hides this form, points
''' EBookPath at the generated index.html and shows it modally in EBookView, then records the answer
''' in FeedBack and ShowEBook. No only records the answer. A separate button explains security
''' warnings that may be raised for the ebook .exe files.
''' </summary>
Public Class MessageFormWarning

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub MessageForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub


    Private Sub MessageForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ButtonYes.Text = ResourcesManager.GetString("ButtonYes")
        ButtonNo.Text = ResourcesManager.GetString("ButtonNo")
        If ButtonYes.Text = "" Then ButtonYes.Text = "Yes"
        If ButtonNo.Text = "" Then ButtonNo.Text = "No"

        Me.Text = ResourcesManager.GetString("MessageBoxCaption.Text")

        ' The label shows EBookPath as it stands on load; the Yes handler may replace it
        ' afterwards with an index.html path.
        Me.Label1.Text = "Your EBook has been successfully created and saved at the following location... " & vbCrLf & vbCrLf & EBookPath & vbCrLf & vbCrLf & "      Would you like to view the Ebook?"
        If LangChoiceInterface = "de" Then
            Me.Label1.Text = "Ihr EBook wurde erfolgreich an folgendem Ort erstellt und gespeichert ... " & vbCrLf & vbCrLf & EBookPath & vbCrLf & vbCrLf & "        Möchten Sie es jetzt sehen?"
        End If
        ' Reset so that closing from the title bar leaves FeedBack False.
        FeedBack = False

    End Sub


    Private Sub ButtonYes_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonYes.Click

        ' Hidden first so that the warning does not stay on screen behind the modal viewer.
        Me.Hide()

        ' EBookView reads EBookPath in its Load handler, so the path must be chosen before the
        ' viewer is created and shown. With EBookCollectionSave set, it points at
        ' Resources\MyEBook; otherwise it points at Resources\Temp. Both are under
        ' UserProjectsFolder.
        If EBookCollectionSave Then
            EBookPath = UserProjectsFolder + "\Resources\MyEBook\index.html"
        Else
            EBookPath = UserProjectsFolder + "\Resources\Temp\index.html"
        End If

        Dim EBook As New EBookView
        ' ShowDialog blocks until the viewer closes. Dispose then frees it, because a form shown
        ' modally is not disposed when it closes.
        EBook.showdialog()
        EBook.Dispose()

        FeedBack = True
        ShowEBook = True

        Me.Close()

    End Sub


    Private Sub ButtonNo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNo.Click

        FeedBack = False
        ShowEBook = False
        Me.Close()

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' This is a second Load handler. It only relabels Button1 in German and leaves Button1's
    ''' caption unchanged otherwise.
    ''' </summary>
    Private Sub MessageForm_Load_1(sender As System.Object, e As System.EventArgs) Handles Me.Load
        If LangChoiceInterface = "de" Then
            Me.Button1.Text = "Über mögliche Sicherheitswarnungen?"
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If LangChoiceInterface = "de" Then
            MsgBox("Zur Zeit erleben wir einen deutlichen Anstieg in der Anzahl der Kundenberichte, in denen die Ebook-Dateien als potenziell gefährlich gekennzeichnet sind. Das liegt vielleicht an der Panik nach den jüngsten 'Ransomware'-Anschlägen und der daraus resultierenden Überreaktion bestimmter Virenschutzunternehmen. Wenn Sie ähnliche falsche positive Warnungen auf Ihren Computer erhalten, passen Sie bitte Ihre Einstellungen für Sicherheitsprogramme an, um sicherzustellen, dass die .exe Dateien ohne die Warnungen gescannt werden können. Wir garantieren, dass die unveränderten Ebook-Dateien, die von unseren Programmen erstellt werden, zu 100% sicher sind und dass sie völlig frei von bösartigen Inhalten sind.", MsgBoxStyle.Information, "Multiple Choice Quiz Maker")
        Else
            MsgBox("At present we are experiencing a marked increase in the number of customer reports that the ebook executable files are flagged as potentially dangerous on their systems. This is perhaps due To the panic following the recent 'ransomware' attacks and the resulting over-reaction of certain internet security and anti-virus companies." & vbCrLf & vbCrLf & " If you receive similar false positive alerts on your computer, please adjust your security program settings to make sure that the .exe ebook files are scanned without the inaccurate warnings. We guarantee that the unmodified ebook files created by our programs are 100% safe, and that they are completely free of any malicious content.", MsgBoxStyle.Information, "Multiple Choice Quiz Maker")
        End If
    End Sub

End Class
