''' <summary>
''' Asks a yes/no question and records the answer in FeedBack and ShowEBook before closing. Button
''' captions come from ResourcesManager, falling back to Yes and No when the string is empty.
''' FeedBack is reset to False on load, so closing from the title bar counts as No, while ShowEBook
''' keeps its earlier value.
''' </summary>
Public Class BigMessageForm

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

        FeedBack = False

    End Sub


    Private Sub ButtonYes_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonYes.Click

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

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub BigMessageForm_Closing(ByVal sender As System.Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' This runs on every close, whether a button or the title bar caused it, so a ticked
        ' CheckBox1 stores Upgraded = yes under the current user's registry settings.
        If Me.CheckBox1.Checked = True Then

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Multiple Choice Quiz Maker\Version", "Upgraded", "yes")
        End If
    End Sub


End Class
